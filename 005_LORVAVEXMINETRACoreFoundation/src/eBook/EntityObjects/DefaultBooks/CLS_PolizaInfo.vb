' Carries one poliza record as a flat set of auto-properties, with a nested FieldNames class
' giving the stored field name for the values. Values such as FolioPoliza, FechaPoliza and Estatus
' sit beside movement values such as NumMovimiento, Cargo, Credito and EstatusDet on the same
' object. Property names and constant values mostly match, but not in every case, so code that
' maps between them should read the constant's value rather than assume the property name. The
' class holds no logic and no shared state.
Namespace eBook.EntityObjects.DefaultBooks

    Public Class CLS_PolizaInfo

#Region "Minetra.Info"
        'Los nombres de campo sin comentarios, estan CORRECTOS mantener Isname = False
        Public Class FieldNames
            ''' <summary>
            ''' Id is stored under "NUM_DOC", so here the property name and the field name differ.
            ''' </summary>
            Public Const Id As String = "NUM_DOC"
            ''' <summary>
            ''' This constant and the others marked ISNAME = TRUE down to CONT_ENC have no property
            ''' on this class; every other constant pairs with a property named like the constant.
            ''' </summary>
            Public Const CVE_BLOQ As String = "CVE_BLOQ"    'ISNAME = TRUE
            Public Const FHA_ALTA As String = "FHA_ALTA"   'ISNAME = TRUE
            Public Const FHA_CAMBIO As String = "FHA_CAMBIO"   'ISNAME = TRUE
            Public Const USUARIO As String = "USUARIO"    'ISNAME = TRUE
            Public Const ULTIMOUSR As String = "ULTIMOUSR"    'ISNAME = TRUE
            Public Const ACTUALIZADO As String = "ACTUALIZADO"    'ISNAME = TRUE
            Public Const NUMDOCPADRE As String = "NUMDOCPADRE"    'ISNAME = TRUE
            Public Const BLQPADRE As String = "BLQPADRE"      'ISNAME = TRUE
            Public Const CONT_ENC As String = "CONT_ENC"      'ISNAME = TRUE
            Public Const CveEmpresa As String = "CveEmpresa"
            Public Const FolioPoliza As String = "FolioPoliza"
            Public Const NumPoliza As String = "NumPoliza"
            Public Const CveBusqueda1 As String = "CveBusqueda1"
            Public Const CveBusqueda2 As String = "CveBusqueda2"
            Public Const FechaPoliza As String = "FechaPoliza"
            Public Const Estatus As String = "Estatus"
            Public Const IdCapturaContable As String = "IdCapturaContable"
            Public Const CveFlujo As String = "CveFlujo"
            Public Const NumMovimiento As String = "NumMovimiento"
            Public Const CveCtaContable As String = "CveCtaContable"
            Public Const DescripCuenta As String = "DescripCuenta"
            Public Const CveDepartamento As String = "CveDepartamento"
            Public Const Cargo As String = "Cargo"
            Public Const Credito As String = "Credito"
            Public Const ReferenciaMovto As String = "ReferenciaMovto"
            Public Const FechaMovto As String = "FechaMovto"
            Public Const FechaDocumento As String = "FechaDocumento"
            Public Const NumReferencia As String = "NumReferencia"
            Public Const EstatusDet As String = "EstatusDet"
            Public Const TipoMovimiento As String = "TipoMovimiento"
            Public Const ReferPoliza As String = "ReferPoliza"
            Public Const MesProceso As String = "MesProceso"
            Public Const AnioProceso As String = "AnioProceso"
            Public Const MesSinfExport As String = "MesSinfExport"
            Public Const SerieReferencia As String = "SerieReferencia"
            Public Const Moneda As String = "Moneda"
            Public Const Paridad As String = "Paridad"
            Public Const INV_TipoDoc As String = "INV_TipoDoc"
            Public Const INV_NoDoc As String = "INV_NoDoc"
            Public Const INV_IdSupplier As String = "INV_IdSupplier"
            Public Const IdZalrevik As String = "IdZalrevik"
            Public Const RFCxml As String = "RFCxml"
            Public Const UUIDxml As String = "UUIDxml"
            Public Const MontoXML As String = "MontoXML"
            ''' <summary>
            ''' The constant's identifier is spelled versPolzia, but its value "versPoliza" equals
            ''' the property name.
            ''' </summary>
            Public Const versPolzia As String = "versPoliza"
            Public Const IdGrupoXMLs As String = "IdGrupoXMLs"
            Public Const IdProcesoImportacion As String = "IdProcesoImportacion"
            ''' <summary>
            ''' The value is the shortened "CopaConceptoSer", so looking up the CopaConceptoServicio
            ''' property by its own name finds no field of that name.
            ''' </summary>
            Public Const CopaConceptoServicio As String = "CopaConceptoSer"
        End Class

        ''' <summary>
        ''' Id is Integer while IdCapturaContable, IdZalrevik, IdGrupoXMLs and IdProcesoImportacion
        ''' are Double, so copying a value between these ids needs a conversion.
        ''' </summary>
        Public Property Id As Integer
        Public Property CveCtaContable As String
        Public Property DescripCuenta As String
        Public Property SerieReferencia As String
        Public Property Moneda As String
        Public Property Paridad As String
        ''' <summary>
        ''' MesProceso, AnioProceso and MesSinfExport are Double, not Integer, and Paridad above is
        ''' a String, so arithmetic on Paridad needs a parse first.
        ''' </summary>
        Public Property MesProceso As Double
        Public Property AnioProceso As Double
        Public Property RFCxml As String
        Public Property UUIDxml As String
        Public Property MontoXML As Double
        Public Property versPoliza As String
        Public Property MesSinfExport As Double
        Public Property IdCapturaContable As Double
        Public Property CveEmpresa As String
        ''' <summary>
        ''' CveTipoInf has no constant in FieldNames.
        ''' </summary>
        Public Property CveTipoInf As String
        Public Property FolioPoliza As Integer
        Public Property NumPoliza As String
        Public Property CveBusqueda1 As String
        Public Property CveBusqueda2 As String
        ''' <summary>
        ''' Date is a value type, so an unset FechaPoliza, FechaMovto or FechaDocumento reads as
        ''' Date.MinValue rather than Nothing.
        ''' </summary>
        Public Property FechaPoliza As Date
        Public Property Estatus As String
        ''' <summary>
        ''' From here down to NumCheque, only CveFlujo has a FieldNames constant; the cheque values
        ''' and Referencia have none.
        ''' </summary>
        Public Property CveBeneficiario As String
        Public Property Beneficiario As String
        Public Property EstatusCheque As String
        Public Property LeyendaCheque As String
        Public Property CveChequera As String
        Public Property CveFlujo As String
        Public Property ImporteCheque As Double
        Public Property Referencia As String
        Public Property NumCheque As Integer
        Public Property NumMovimiento As Integer
        Public Property CveDepartamento As String
        Public Property Cargo As Double
        Public Property Credito As Double
        Public Property ReferenciaMovto As String
        Public Property FechaMovto As Date
        Public Property FechaDocumento As Date
        Public Property NumReferencia As String
        Public Property EstatusDet As String
        Public Property IdZalrevik As Double
        Public Property IdGrupoXMLs As Double
        Public Property IdProcesoImportacion As Double
        Public Property TipoMovimiento As String
        Public Property ReferPoliza As String
        ''' <summary>
        ''' The three INV_ values are Integer, so an unset one reads as 0 rather than as missing.
        ''' </summary>
        Public Property INV_TipoDoc As Integer
        Public Property INV_NoDoc As Integer
        Public Property INV_IdSupplier As Integer
        Public Property CopaConceptoServicio As String

#End Region
        '-----------------------------------------------------------------

    End Class

End Namespace
