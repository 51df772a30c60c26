' Holds one set of configuration settings as a plain in-memory object. The nested FieldName class
' supplies a key string for each setting, the enums name the choices for several settings, and
' each property reads or writes its own field. The constructor fills in most defaults, including
' two import folders built from the process's current directory and five strings produced by
' Codifica_; every other setting starts at its type default. Nothing in this class reads or writes
' storage, so the FieldName keys are only constants for other code to use.
Namespace eBook.EntityObjects.Facturak

   Public Class CLS_GeneralConfigInfo

    ''' <summary>
    ''' Most keys equal the property name, but Id uses num_doc, MostrarFhaGenerarCFD uses
    ''' FhaGenerarCFD and ModoAgenciasAuto uses AgenciasAuto, so mapping code cannot derive a key
    ''' from the property name alone.
    ''' </summary>
    Public Class FieldName

        Public Const Id As String = "num_doc"
        Public Const CFDVersion As String = "CFDVersion"
        Public Const MostrarFhaGenerarCFD As String = "FhaGenerarCFD"
        Public Const FechaContabilizacion As String = "FechaContabilizacion"
        Public Const ModoAgenciasAuto As String = "AgenciasAuto"
        Public Const PSECFDI As String = "PSECFDI"
        Public Const CFDIEnProduccion As String = "CFDIEnProduccion"
        Public Const UserName As String = "UserName"
        Public Const Password As String = "Password"
        Public Const ImportedDirectory As String = "ImportedDirectory"
        Public Const OldDaysAllowedForImport As String = "OldDaysAllowedForImport"
        Public Const AllowImportUnauthorized As String = "AllowImportUnauthorized"
        Public Const ImportCFDIdentity As String = "ImportCFDIdentity"
        Public Const SendCFDIToMinetra As String = "SendCFDIToMinetra"
        Public Const ImportProcessPrefacturas As String = "ImportProcessPrefacturas"
        Public Const ImportInputDirectory As String = "ImportInputDirectory"
        Public Const ValidateforWebService As String = "ValidateforWebService"
        Public Const NoDecimalesCFD As String = "NoDecimalesCFD"
        Public Const IdIntegrador As String = "IdIntegrador"
        Public Const ValidateXMLforWebService As String = "ValidateXMLforWebService"
        Public Const CxCContabilizaAutomatica As String = "CxCContabilizaAutomatica"
        Public Const HideExchangeRateXML As String = "HideExchangeRateXML"
        Public Const RegimenFiscal As String = "RegimenFiscal"
        Public Const Konesh_cuenta As String = "Konesh_cuenta"
        Public Const Konesh_token As String = "Konesh_token"
        Public Const Konesh_usuario As String = "Konesh_usuario"
        Public Const Konesh_password As String = "Konesh_password"
        Public Const IdVistaFacturasFijas As String = "IdVistaFacturasFijas"
        Public Const IdZalrevikProject As String = "IdZalrevikProject"
        Public Const IsDigitalizadorFacturak As String = "IsDigitalizadorFacturak"
        Public Const IsDigitalizadorValidaNET As String = "IsDigitalizadorValidaNET"
        Public Const IsAutomaticSending2Zalrevik As String = "IsAutomaticSending2Zalrevik"
        Public Const ImportProcessSortBy As String = "ImportProcessSortBy"
        Public Const SavePDFInDB As String = "SavePDFInDB"
        Public Const FieldsOperation As String = "FieldsOperation"
        Public Const IsPDFRequired As String = "IsPDFRequired"
        Public Const FormatOutputName As String = "FormatOutputName"
        Public Const IsAutoSendAcuse As String = "IsAutoSendAcuse"
        Public Const SeEnviaAlGenerar As String = "SeEnviaAlGenerar"
        Public Const SeImprimeAlGenerar As String = "SeImprimeAlGenerar"
        Public Const IdProjectHistorial As String = "IdProjectHistorial"
        Public Const CierreDiarioActivo As String = "CierreDiarioActivo"
        Public Const ConservaNombreOriginal As String = "ConservaNombreOriginal"
        Public Const SeEnviaCC As String = "SeEnviaCC"
        Public Const ValInterna As String = "ValInterna"
        Public Const ValidarSoloEnSAT As String = "ValidarSoloEnSAT"
        Public Const IdSINFProject As String = "IdSINFProject"
        Public Const CuentaPagoDefault As String = "CuentaPagoDefault"
        Public Const ValListas As String = "ValListas"
        Public Const feedBackprocess As String = "FeedBackProcess"
        Public Const SerieNCAnticipo As String = "SerieNCAnticipo"
        Public Const AppendTaxAlways As String = "AppendTaxAlways"
        Public Const GenericPDF As String = "GenericPDF"
        Public Const idCxCProcesoDeContabilizacion As String = "idCxCProcesoDeContabilizacion"
        Public Const SeriePAGDefault As String = "SeriePAGDefault"
        Public Const TipoPagoClientes As String = "TipoPagoClientes"
        Public Const CorreosPago As String = "CorreosPago"
        Public Const PSECFDIconsultas As String = "PSECFDIconsultas"
        Public Const CuentasPropinas As String = "CuentasPropinas"
        Public Const SendingZalrevikOC As String = "SendingZalrevikOC"
    End Class

    ''' <summary>
    ''' Assigns most settings. The fields not assigned here keep their type default: Id,
    ''' IdVistaFacturasFijas, IdZalrevikProject, IdProjectHistorial and IdSINFProject are 0;
    ''' FechaContabilizacion, IsAutoSendAcuse and CierreDiarioActivo are False; ImportProcessSortBy
    ''' is 0 (RFC); PSECFDIconsultas is 0 (Edicom).
    ''' </summary>
    Sub New()
      ' Version_2_CFD_2010 is the enum's first member, value 0, so this matches what an unset
      ' field would hold anyway.
      m_CFDVersion = eCFDVersion.Version_2_CFD_2010
      m_MostrarFhaGenerarCFD = False
      m_ModoAgenciasAuto = False
      ' Set explicitly to the first ePSECFDI member; PSECFDIconsultas is not assigned here but
      ' also starts at value 0, so both provider settings name the same member until one is
      ' changed.
      m_PSECFDI = ePSECFDI.Edicom
      m_CFDIEnProduccion = False
      m_UserName = "XAXX010101000"
      m_Password = "PASSWORD_PLACEHOLDER"
      ' Resolved once, at construction, from the process's current directory, and the trailing
      ' backslash is kept; for example, C:\App gives C:\App\Importacion\. Changing the current
      ' directory later does not change this stored string.
      m_ImportedDirectory = IO.Path.Combine(System.Environment.CurrentDirectory, "Importacion\")
      ' Same folder as ImportedDirectory by default, so input and imported files share one
      ' location until either property is reassigned.
      m_ImportInputDirectory = IO.Path.Combine(System.Environment.CurrentDirectory, "Importacion\")
      ' Default window of 30; the property accepts any Integer without checks.
      m_OldDaysAllowedForImport = 30
      m_AllowImportUnauthorized = False
      m_ImportCFDIdentity = False
      m_SendCFDIToMinetra = True
      ' Stored as a plain Integer; 0 is the value of eImportProcessPrefacturas.Ninguno.
      m_ImportProcessPrefacturas = 0
      m_ValidateforWebService = True
      ' Two decimals by default.
      m_NoDecimalesCFD = 2
      'Integracion
      m_IdIntegrador = LORVAVEX.EVRERA.Funciones.Codifica_("INTEGRATOR_ID_PLACEHOLDER")
      m_ValidateXMLforWebService = True
      m_HideExchangeRateXML = False
      m_RegimenFiscal = ""
      m_Konesh_cuenta = LORVAVEX.EVRERA.Funciones.Codifica_("KONESH_ACCOUNT_PLACEHOLDER")
      m_Konesh_token = LORVAVEX.EVRERA.Funciones.Codifica_("KONESH_TOKEN_PLACEHOLDER")
      m_Konesh_usuario = LORVAVEX.EVRERA.Funciones.Codifica_("KONESH_USER_PLACEHOLDER")
      m_Konesh_password = LORVAVEX.EVRERA.Funciones.Codifica_("KONESH_PASSWORD_PLACEHOLDER")
      m_CxCContabilizaAutomatica = False
      m_SavePDFInDB = False
      m_FieldsOperation = ""
      _IsDigitalizadorFacturak = False
      _IsDigitalizadorValidaNET = False
      _FormatOutputName = String.Empty
      m_IsAutomaticSending2Zalrevik = False
      m_IsPDFRequired = False
      m_SeEnviaAlGenerar = False
      m_SeImprimeAlGenerar = False
      m_ConservaNombreOriginal = False
      m_SeEnviaCC = False
      m_ValInterna = ""
      ' This goes through the auto-property, whose declaration already initializes it to True
      ' before this body runs; both places give True, so changing the default means editing both.
      ValidarSoloEnSAT = True
      ' CuentaPagoDefault and CuentasPropinas are auto-properties with no initializer; without
      ' these assignments they would start as Nothing rather than as empty strings.
      CuentaPagoDefault = ""
      m_ValListas = ""
      ' None is value 0, which is also the type default.
      m_FeedBackProcess = eFeedBackProcessValNet.None
      m_SerieNCAnticipo = ""
      m_AppendTaxAlways = True
      m_GenericPDF = False
      ' 0 corresponds to eCxC_IdProcesoDeContabilizacion.CxC_FacturakStandard, but the property is
      ' an Integer and nothing here ties the two together.
      m_idCxCProcesoDeContabilizacion = 0
      ' SeriePAGDefault starts as the literal PAG, while SerieNCAnticipo starts empty.
      m_SeriePAGDefault = "PAG"
      ' DefaultC is eTipoClientePago's zero member, the same value an unset field would hold.
      m_TipoPagoClientes = eTipoClientePago.DefaultC
      m_CorreosPago = ""
      CuentasPropinas = ""
      m_SendingZalrevikOC = False
    End Sub

    ''' <summary>
    ''' Members take values 0 to 4 in declaration order; inserting or reordering members changes the
    ''' number that any Integer conversion of a CFDVersion yields.
    ''' </summary>
    Public Enum eCFDVersion
      Version_2_CFD_2010
      Version_3_CFDI_PAC
      Version_2_2_CFD_2012
      Version_3_2_CFDI_PAC_2012
      Version_3_3_CFDI_PAC_2017
   End Enum

   ''' <summary>
   ''' Names for the ImportProcessPrefacturas values, from 0 (Ninguno) through 4; that property is
   ''' typed Integer, so values outside this range are also accepted.
   ''' </summary>
   Public Enum eImportProcessPrefacturas
      Ninguno
      Excel
      Hampton_OnQ
      Micros_POS
      Navision_XML
   End Enum

   ''' <summary>
   ''' Names for the ImportProcessSortBy values 0 to 3; that property is also an Integer, so no type
   ''' check ties it to these members.
   ''' </summary>
   Public Enum eImportProcessSortBy
      RFC
      RazonSocial
      AñoMes
      Año
   End Enum

   ''' <summary>
   ''' Used by both PSECFDI and PSECFDIconsultas; its eight members take values 0 to 7 in
   ''' declaration order.
   ''' </summary>
   Public Enum ePSECFDI
      Edicom
      Konesh
      Ecodex
      SolucionFactible
      ComercioDigital
      FacturaInteligente
      FactureHoy
      InvoiceOne
   End Enum

   ''' <summary>
   ''' Only None (0) and one other member (1) exist; FeedBackProcess starts at None.
   ''' </summary>
   Public Enum eFeedBackProcessValNet
      None
      ValidaNet_To_MsDynamicsGP
   End Enum

   ''' <summary>
   ''' Names for the idCxCProcesoDeContabilizacion values 0 to 2; that property is an Integer, so a
   ''' value of 3 or more matches no member.
   ''' </summary>
   Public Enum eCxC_IdProcesoDeContabilizacion
      CxC_FacturakStandard
      CxC_AsientoCoparmex
      CxC_AsientoSordoMadaleno
   End Enum

   ''' <summary>
   ''' Type of TipoPagoClientes; DefaultC is 0 and is also the constructor's choice.
   ''' </summary>
   Public Enum eTipoClientePago
      DefaultC
      OASIS
      HoteleroGenerico
   End Enum

   ''' <summary>
   ''' Backing fields for the explicit properties; the constructor writes most of them directly
   ''' rather than through the setters.
   ''' </summary>
   Private m_ID As Integer
   Private m_CFDVersion As eCFDVersion
   Private m_FechaContabilizacion As Boolean
   Private m_MostrarFhaGenerarCFD As Boolean
   Private m_ModoAgenciasAuto As Boolean
   Private m_PSECFDI As ePSECFDI
   Private m_UserName As String
   Private m_Password As String
   Private m_CFDIEnProduccion As Boolean
   Private m_ImportedDirectory As String
   Private m_OldDaysAllowedForImport As Integer
   Private m_AllowImportUnauthorized As Boolean
   Private m_ImportCFDIdentity As Boolean
   Private m_SendCFDIToMinetra As Boolean
   Private m_ImportProcessPrefacturas As Integer
   Private m_ImportInputDirectory As String
   Private m_ValidateforWebService As Boolean
   Private m_ValidateXMLforWebService As Boolean
   Private m_CxCContabilizaAutomatica As Boolean
   Private m_NoDecimalesCFD As Integer
   Private m_HideExchangeRateXML As Boolean
   Private m_IdIntegrador As String
   Private m_RegimenFiscal As String
   Private m_Konesh_cuenta As String
   Private m_Konesh_token As String
   Private m_Konesh_usuario As String
   Private m_Konesh_password As String
   Private m_IdVistaFacturasFijas As Integer
   Private m_IdZalrevikProject As Integer
   ''' <summary>
   ''' These two use an underscore prefix, as does _FormatOutputName, but they behave like the m_
   ''' fields; the explicit properties below read and write them.
   ''' </summary>
   Private _IsDigitalizadorFacturak As Boolean
   Private _IsDigitalizadorValidaNET As Boolean
   Private m_IsAutomaticSending2Zalrevik As Boolean
   Private m_ImportProcessSortBy As Integer
   Private m_SavePDFInDB As Boolean
   Private m_FieldsOperation As String
   Private m_IsPDFRequired As Boolean
   Private _FormatOutputName As String
   Private m_IsAutoSendAcuse As Boolean
   Private m_SeEnviaAlGenerar As Boolean
   Private m_SeImprimeAlGenerar As Boolean
   Private m_CierreDiarioActivo As Boolean
   Private m_IdProjectHistorial As Integer
   Private m_ConservaNombreOriginal As Boolean
   Private m_SeEnviaCC As Boolean
   Private m_ValInterna As String
   Private m_IdSINFProject As Integer
   Private m_ValListas As String
   Private m_FeedBackProcess As eFeedBackProcessValNet
   Private m_SerieNCAnticipo As String
   Private m_AppendTaxAlways As Boolean
   Private m_GenericPDF As Boolean
   Private m_idCxCProcesoDeContabilizacion As Integer
   Private m_SeriePAGDefault As String
   Private m_TipoPagoClientes As eTipoClientePago
   Private m_CorreosPago As String
   Private m_PSECFDIconsultas As ePSECFDI
   Private m_SendingZalrevikOC As Boolean

   ''' <summary>
   ''' Its FieldName key is num_doc, not Id; nothing in this class checks or generates the value,
   ''' and it starts at 0.
   ''' </summary>
   Public Property Id As Integer
      Get
         Return m_ID
      End Get
      Set(value As Integer)
         m_ID = value
      End Set
   End Property

   Public Property CFDVersion As eCFDVersion
      Get
         Return m_CFDVersion
      End Get
      Set(value As eCFDVersion)
         m_CFDVersion = value
      End Set
   End Property

   Public Property MostrarFhaGenerarCFD As Boolean
      Get
         Return m_MostrarFhaGenerarCFD
      End Get
      Set(value As Boolean)
         m_MostrarFhaGenerarCFD = value
      End Set
   End Property

   Public Property FechaContabilizacion As Boolean
      Get
         Return m_FechaContabilizacion
      End Get
      Set(value As Boolean)
         m_FechaContabilizacion = value
      End Set
   End Property

   Public Property ModoAgenciasAuto As Boolean
      Get
         Return m_ModoAgenciasAuto
      End Get
      Set(value As Boolean)
         m_ModoAgenciasAuto = value
      End Set
   End Property

   ''' <summary>
   ''' Picks an ePSECFDI member; PSECFDIconsultas is a separate field of the same type, so the two
   ''' settings can name different members.
   ''' </summary>
   Public Property PSECFDI As ePSECFDI
      Get
         Return m_PSECFDI
      End Get
      Set(value As ePSECFDI)
         m_PSECFDI = value
      End Set
   End Property

   ''' <summary>
   ''' This is a plain pass-through, like every explicit property in this class: the setter stores
   ''' the value, Nothing included, with no validation or encoding.
   ''' </summary>
   Public Property UserName As String
      Get
         Return m_UserName
      End Get
      Set(value As String)
         m_UserName = value
      End Set
   End Property

   Public Property Password As String
      Get
         Return m_Password
      End Get
      Set(value As String)
         m_Password = value
      End Set
   End Property

   Public Property CFDIEnProduccion As Boolean
      Get
         Return m_CFDIEnProduccion
      End Get
      Set(value As Boolean)
         m_CFDIEnProduccion = value
      End Set
   End Property

   ''' <summary>
   ''' Holds whatever path is assigned; nothing here checks that the folder exists or adds a
   ''' trailing separator.
   ''' </summary>
   Public Property ImportedDirectory As String
      Get
         Return m_ImportedDirectory
      End Get
      Set(value As String)
         m_ImportedDirectory = value
      End Set
   End Property

   ''' <summary>
   ''' Any Integer is kept, including 0 and negative values; the constructor's 30 is the only
   ''' default.
   ''' </summary>
   Public Property OldDaysAllowedForImport As Integer
      Get
         Return m_OldDaysAllowedForImport
      End Get
      Set(value As Integer)
         m_OldDaysAllowedForImport = value
      End Set
   End Property

   Public Property AllowImportUnauthorized As Boolean
      Get
         Return m_AllowImportUnauthorized
      End Get
      Set(value As Boolean)
         m_AllowImportUnauthorized = value
      End Set
   End Property

   Public Property ImportCFDIdentity As Boolean
      Get
         Return m_ImportCFDIdentity
      End Get
      Set(value As Boolean)
         m_ImportCFDIdentity = value
      End Set
   End Property

   Public Property SendCFDIToMinetra As Boolean
      Get
         Return m_SendCFDIToMinetra
      End Get
      Set(value As Boolean)
         m_SendCFDIToMinetra = value
      End Set
   End Property

   ''' <summary>
   ''' Typed Integer, so comparing it with eImportProcessPrefacturas members needs a conversion; for
   ''' example, CInt(eImportProcessPrefacturas.Excel) is 1.
   ''' </summary>
   Public Property ImportProcessPrefacturas As Integer
      Get
         Return m_ImportProcessPrefacturas
      End Get
      Set(value As Integer)
         m_ImportProcessPrefacturas = value
      End Set
   End Property

   Public Property ImportInputDirectory As String
      Get
         Return m_ImportInputDirectory
      End Get
      Set(value As String)
         m_ImportInputDirectory = value
      End Set
   End Property

   Public Property ValidateforWebService As Boolean
      Get
         Return m_ValidateforWebService
      End Get
      Set(value As Boolean)
         m_ValidateforWebService = value
      End Set
   End Property

   Public Property ValidateXMLforWebService As Boolean
      Get
         Return m_ValidateXMLforWebService
      End Get
      Set(value As Boolean)
         m_ValidateXMLforWebService = value
      End Set
   End Property

   Public Property CxCContabilizaAutomatica As Boolean
      Get
         Return m_CxCContabilizaAutomatica
      End Get
      Set(value As Boolean)
         m_CxCContabilizaAutomatica = value
      End Set
   End Property

   ''' <summary>
   ''' Integer count of decimals, with a default of 2; no range is enforced, so 0 or a negative
   ''' value is stored as given.
   ''' </summary>
   Public Property NoDecimalesCFD As Integer
      Get
         Return m_NoDecimalesCFD
      End Get
      Set(value As Integer)
         m_NoDecimalesCFD = value
      End Set
   End Property

   Public Property HideExchangeRateXML As Boolean
      Get
         Return m_HideExchangeRateXML
      End Get
      Set(value As Boolean)
         m_HideExchangeRateXML = value
      End Set
   End Property

   Public Property IdIntegrador As String
      Get
         Return m_IdIntegrador
      End Get
      Set(value As String)
         m_IdIntegrador = value
      End Set
   End Property

   Public Property RegimenFiscal As String
      Get
         Return m_RegimenFiscal
      End Get
      Set(value As String)
         m_RegimenFiscal = value
      End Set
   End Property

   Public Property Konesh_cuenta As String
      Get
         Return m_Konesh_cuenta
      End Get
      Set(value As String)
         m_Konesh_cuenta = value
      End Set
   End Property

   Public Property Konesh_token As String
      Get
         Return m_Konesh_token
      End Get
      Set(value As String)
         m_Konesh_token = value
      End Set
   End Property

   Public Property Konesh_usuario As String
      Get
         Return m_Konesh_usuario
      End Get
      Set(value As String)
         m_Konesh_usuario = value
      End Set
   End Property

   Public Property Konesh_password As String
      Get
         Return m_Konesh_password
      End Get
      Set(value As String)
         m_Konesh_password = value
      End Set
   End Property

   Public Property IdVistaFacturasFijas As Integer
      Get
         Return m_IdVistaFacturasFijas
      End Get
      Set(value As Integer)
         m_IdVistaFacturasFijas = value
      End Set
   End Property

   Public Property IdZalrevikProject As Integer
      Get
         Return m_IdZalrevikProject
      End Get
      Set(value As Integer)
         m_IdZalrevikProject = value
      End Set
   End Property

   Public Property IsDigitalizadorFacturak As Boolean
      Get
         Return _IsDigitalizadorFacturak
      End Get
      Set(value As Boolean)
         _IsDigitalizadorFacturak = value
      End Set
   End Property

   Public Property IsDigitalizadorValidaNET As Boolean
      Get
         Return _IsDigitalizadorValidaNET
      End Get
      Set(value As Boolean)
         _IsDigitalizadorValidaNET = value
      End Set
   End Property

   ''' <summary>
   ''' Declared with empty parentheses, as are SavePDFInDB and IsPDFRequired; in Visual Basic this
   ''' is the same as a parameterless property.
   ''' </summary>
   Public Property IsAutomaticSending2Zalrevik() As Boolean
      Get
         Return m_IsAutomaticSending2Zalrevik
      End Get
      Set(value As Boolean)
         m_IsAutomaticSending2Zalrevik = value
      End Set
   End Property

   ''' <summary>
   ''' Integer holding an eImportProcessSortBy position: 0 RFC, 1 RazonSocial, 2 AñoMes, 3 Año; it
   ''' defaults to 0.
   ''' </summary>
   Public Property ImportProcessSortBy As Integer
      Get
         Return m_ImportProcessSortBy
      End Get
      Set(value As Integer)
         m_ImportProcessSortBy = value
      End Set
   End Property

   Public Property SavePDFInDB() As Boolean
      Get
         Return m_SavePDFInDB
      End Get
      Set(value As Boolean)
         m_SavePDFInDB = value
      End Set
   End Property

   Public Property FieldsOperation As String
      Get
         Return m_FieldsOperation
      End Get
      Set(value As String)
         m_FieldsOperation = value
      End Set
   End Property

   Public Property IsPDFRequired() As Boolean
      Get
         Return m_IsPDFRequired
      End Get
      Set(value As Boolean)
         m_IsPDFRequired = value
      End Set
   End Property

   ''' <summary>
   ''' Starts as String.Empty rather than Nothing, so length checks on a fresh instance do not fail.
   ''' </summary>
   Public Property FormatOutputName As String
      Get
         Return _FormatOutputName
      End Get
      Set(value As String)
         _FormatOutputName = value
      End Set
   End Property

   Public Property IsAutoSendAcuse As Boolean
      Get
         Return m_IsAutoSendAcuse
      End Get
      Set(value As Boolean)
         m_IsAutoSendAcuse = value
      End Set
   End Property

   Public Property SeEnviaAlGenerar As Boolean
      Get
         Return m_SeEnviaAlGenerar
      End Get
      Set(value As Boolean)
         m_SeEnviaAlGenerar = value
      End Set
   End Property

   Public Property SeImprimeAlGenerar As Boolean
      Get
         Return m_SeImprimeAlGenerar
      End Get
      Set(value As Boolean)
         m_SeImprimeAlGenerar = value
      End Set
   End Property

   Public Property CierreDiarioActivo As Boolean
      Get
         Return m_CierreDiarioActivo
      End Get
      Set(value As Boolean)
         m_CierreDiarioActivo = value
      End Set
   End Property

   Public Property IdProjectHistorial As Integer
      Get
         Return m_IdProjectHistorial
      End Get
      Set(value As Integer)
         m_IdProjectHistorial = value
      End Set
   End Property

   Public Property ConservaNombreOriginal As Boolean
      Get
         Return m_ConservaNombreOriginal
      End Get
      Set(value As Boolean)
         m_ConservaNombreOriginal = value
      End Set
   End Property

   Public Property SeEnviaCC As Boolean
      Get
         Return m_SeEnviaCC
      End Get
      Set(value As Boolean)
         m_SeEnviaCC = value
      End Set
   End Property

   Public Property ValInterna As String
      Get
         Return m_ValInterna
      End Get
      Set(value As String)
         m_ValInterna = value
      End Set
   End Property

   ''' <summary>
   ''' The initializer runs before the constructor body, which then assigns True again, so a fresh
   ''' instance always reads True.
   ''' </summary>
   Public Property ValidarSoloEnSAT As Boolean = True

   Public Property IdSINFProject As Integer
      Get
         Return m_IdSINFProject
      End Get
      Set(value As Integer)
         m_IdSINFProject = value
      End Set
   End Property

   ''' <summary>
   ''' Auto-property with no initializer; the constructor's empty string is its only default.
   ''' </summary>
   Public Property CuentaPagoDefault As String

   Public Property ValListas As String
      Get
         Return m_ValListas
      End Get
      Set(value As String)
         m_ValListas = value
      End Set
   End Property

   ''' <summary>
   ''' The matching FieldName constant is named feedBackprocess, but its value, FeedBackProcess,
   ''' matches this property's name.
   ''' </summary>
   Public Property FeedBackProcess As eFeedBackProcessValNet
      Get
         Return m_FeedBackProcess
      End Get
      Set(value As eFeedBackProcessValNet)
         m_FeedBackProcess = value
      End Set
   End Property

   Public Property SerieNCAnticipo As String
      Get
         Return m_SerieNCAnticipo
      End Get
      Set(value As String)
         m_SerieNCAnticipo = value
      End Set
   End Property

   Public Property AppendTaxAlways As Boolean
      Get
         Return m_AppendTaxAlways
      End Get
      Set(value As Boolean)
         m_AppendTaxAlways = value
      End Set
   End Property

   Public Property GenericPDF As Boolean
      Get
         Return m_GenericPDF
      End Get
      Set(value As Boolean)
         m_GenericPDF = value
      End Set
   End Property

   Public Property idCxCProcesoDeContabilizacion As Integer
      Get
         Return m_idCxCProcesoDeContabilizacion
      End Get
      Set(value As Integer)
         m_idCxCProcesoDeContabilizacion = value
      End Set
   End Property

   Public Property SeriePAGDefault As String
      Get
         Return m_SeriePAGDefault
      End Get
      Set(value As String)
         m_SeriePAGDefault = value
      End Set
   End Property

   Public Property TipoPagoClientes As eTipoClientePago
      Get
         Return m_TipoPagoClientes
      End Get
      Set(value As eTipoClientePago)
         m_TipoPagoClientes = value
      End Set
   End Property

   Public Property CorreosPago As String
      Get
         Return m_CorreosPago
      End Get
      Set(value As String)
         m_CorreosPago = value
      End Set
   End Property

   ''' <summary>
   ''' Same enum type as PSECFDI, written with the class-qualified name; the two are independent
   ''' fields, so changing PSECFDI leaves this one where it was.
   ''' </summary>
   Public Property PSECFDIconsultas As CLS_GeneralConfigInfo.ePSECFDI
      Get
         Return m_PSECFDIconsultas
      End Get
      Set(value As CLS_GeneralConfigInfo.ePSECFDI)
         m_PSECFDIconsultas = value
      End Set
   End Property

   ''' <summary>
   ''' Auto-property like CuentaPagoDefault; it starts empty only because the constructor assigns
   ''' it.
   ''' </summary>
   Public Property CuentasPropinas As String

   ''' <summary>
   ''' Starts False from the constructor, matching the type default.
   ''' </summary>
   Public Property SendingZalrevikOC As Boolean
      Get
         Return m_SendingZalrevikOC
      End Get
      Set(value As Boolean)
         m_SendingZalrevikOC = value
      End Set
   End Property
  End Class

End Namespace
