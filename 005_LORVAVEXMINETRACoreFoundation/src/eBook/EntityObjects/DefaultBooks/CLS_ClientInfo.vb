' A customer record of the Clientes book, held as one property per stored column, with a matching
' public string constant giving that column's name. Code that reads or writes rows can address a
' column through the constant and fill or read the property of the same meaning. The constants and
' the properties are not linked by the compiler, so a column rename means changing the constant
' and any mapping that uses it. Every string property starts as an empty string, so a new instance
' never has a Nothing string until one is assigned. Numeric and Boolean properties start at zero
' or False.
Namespace eBook.EntityObjects.DefaultBooks

    ''' <summary>
    ''' A customer of the Clientes book. The *Field constants are its column names; Id is num_doc.
    ''' </summary>
    Public Class CLS_ClientInfo

        ''' <summary>
        ''' The column is num_doc, while the property it fills is Id, so the name cannot be derived
        ''' from the property name.
        ''' </summary>
        Public Const NumDocField As String = "num_doc"
        Public Const ClaveField As String = "Clave"
        Public Const RFCField As String = "RFC"
        Public Const RFCTypeField As String = "RFCType"
        Public Const NombreComercialField As String = "NombreComercial"
        Public Const RazonSocialField As String = "RazonSocial"
        Public Const CalleField As String = "Calle"
        Public Const NoExteriorField As String = "NoExterior"
        Public Const NoInteriorField As String = "NoInterior"
        Public Const ReferenciaField As String = "Referencia"
        Public Const ColoniaField As String = "Colonia"
        Public Const LocalidadField As String = "Localidad"
        Public Const MunicipioField As String = "Municipio"
        Public Const EstadoField As String = "Estado"
        Public Const PaisField As String = "Pais"
        Public Const CodigoPostalField As String = "CodigoPostal"
        Public Const IdPaisField As String = "IdPais"
        Public Const IdEstadoField As String = "IdEstado"
        Public Const TelefonoField As String = "Telefono"
        Public Const Telefono2Field As String = "Telefono2"
        Public Const FaxField As String = "Fax"
        Public Const EmailField As String = "Email"
        Public Const WebField As String = "Web"
        ''' <summary>
        ''' The stored column is ParentId but the property is EmpresaPadre, so mapping by property
        ''' name would miss it; go through this constant.
        ''' </summary>
        Public Const EmpresaPadreField As String = "ParentId"
        Public Const IsActiveField As String = "IsActive"
        Public Const StatusIdField As String = "StatusId"
        Public Const CoreBusinessIdField As String = "CoreBusinessId"
        Public Const ExecutiveIdField As String = "ExecutiveId"
        Public Const MarketSegmentIdField As String = "MarketSegmentId"
        Public Const ObservacionesField As String = "Observaciones"
        Public Const DiasCreditoField As String = "DiasCredito"
        Public Const ControlInternoField As String = "ControlInterno"
        Public Const DepartamentoField As String = "Departamento"
        Public Const DescDepartamentoField As String = "DescDepartamento"
        Public Const CveCtaContableField As String = "CveCtaContable"
        Public Const DescCtaContableField As String = "DescCtaContable"
        Public Const ClaveClienteField As String = "ClaveCliente"
        ''' <summary>
        ''' The constant's name has a lower-case p, but its value matches the property
        ''' ClaveProveedor; searches by constant name need that spelling.
        ''' </summary>
        Public Const ClaveproveedorField As String = "ClaveProveedor"
        Public Const cxpFormaPagoField As String = "cxpFormaPago"
        Public Const CtaDestSATField As String = "CtaDestSAT"
        Public Const BancoDestNalSATField As String = "BancoDestNalSAT"
        Public Const BancoDestExtranjeroSATField As String = "BancoDestExtranjeroSAT"
        Public Const NumCtaPagoField As String = "NumCtaPago"
        Public Const ValidaCtaContableField As String = "ValidaCtaContable"
        Public Const GrupoField As String = "Grupo"
        Public Const CveFlujoPagosClientesField As String = "CveFlujoPagosClientes"
        Public Const CveFlujoPagosProvField As String = "CveFlujoPagosProv"
        Public Const ValInternaField As String = "ValInterna"

        ''' <summary>
        ''' The explicit values fix the integer each member converts to, so reordering the members
        ''' does not change the meaning of stored numbers.
        ''' </summary>
        Public Enum eRFCType
            National = 0
            Foreigner = 1
        End Enum

        ''' <summary>
        ''' Zero on a new instance.
        ''' </summary>
        Public Property Id As Integer
        Public Property Clave As String = ""
        Public Property RFC As String = ""
        ''' <summary>
        ''' Defaults to National, because that member is 0.
        ''' </summary>
        Public Property RFCType As eRFCType
        Public Property NombreComercial As String = ""
        Public Property RazonSocial As String = ""
        Public Property Calle As String = ""
        Public Property NoExterior As String = ""
        Public Property NoInterior As String = ""
        Public Property Referencia As String = ""
        Public Property Colonia As String = ""
        Public Property Localidad As String = ""
        Public Property Municipio As String = ""
        Public Property Estado As String = ""
        Public Property Pais As String = ""
        Public Property CodigoPostal As String = ""
        Public Property IdPais As Integer
        Public Property IdEstado As Integer
        Public Property Telefono As String = ""
        Public Property Telefono2 As String = ""
        Public Property Fax As String = ""
        Public Property Email As String = ""
        Public Property Web As String = ""
        Public Property EmpresaPadre As Integer
        ''' <summary>
        ''' False on a new instance, so a client built in code is inactive until this is set.
        ''' </summary>
        Public Property IsActive As Boolean
        Public Property StatusId As Integer
        Public Property CoreBusinessId As Integer
        Public Property ExecutiveId As Integer
        Public Property MarketSegmentId As Integer
        Public Property Observaciones As String = ""
        ''' <summary>
        ''' A whole number of days; 0 when unset.
        ''' </summary>
        Public Property DiasCredito As Integer
        Public Property ControlInterno As String = ""
        Public Property Departamento As String = ""
        Public Property DescDepartamento As String = ""
        Public Property CveCtaContable As String = ""
        Public Property DescCtaContable As String = ""
        Public Property ClaveCliente As String = ""
        Public Property ClaveProveedor As String = ""
        Public Property cxpFormaPago As String = ""
        Public Property CtaDestSAT As String = ""
        Public Property BancoDestNalSAT As String = ""
        Public Property BancoDestExtranjeroSAT As String = ""
        Public Property NumCtaPago As String = ""
        ''' <summary>
        ''' An Integer rather than a Boolean, so any value other than 0 can be stored here; 0 when
        ''' unset.
        ''' </summary>
        Public Property ValidaCtaContable As Integer
        Public Property Grupo As String = ""
        ''' <summary>
        ''' The same two flow keys also appear on CLS_GeneralConfigInfo, one for clients and one for
        ''' suppliers.
        ''' </summary>
        Public Property CveFlujoPagosClientes As String = ""
        Public Property CveFlujoPagosProv As String = ""
        Public Property ValInterna As String = ""

    End Class
End Namespace
