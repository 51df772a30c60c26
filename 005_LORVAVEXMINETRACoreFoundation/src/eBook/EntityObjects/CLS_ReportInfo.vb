' Holds one report definition as a plain object: FieldsNames gives a key string per property, the
' constructor sets defaults, and eReportType folds many report kinds into three values. No code
' here reads or writes those keys.
Namespace eBook.EntityObjects
  Public Class CLS_ReportInfo

    ''' <summary>
    ''' One key string per property; some differ from the property names, such as Basico for
    ''' IsBasic, TABLERO for BookWorkSpaceId and IdHelpMail for IdMailHelp, so pair them by meaning
    ''' rather than spelling.
    ''' </summary>
    Public Class FieldsNames
      Public Const Id As String = "ID"
      Public Const Name As String = "NOMBRE"
      Public Const Configuration As String = "CADENA"
      Public Const Basico As String = "BASICO"
      Public Const SQLStatement As String = "SENTENCIASQL"
      Public Const ReporteX As String = "REPORTEX"
      Public Const BookWorkspaceId As String = "TABLERO"
      Public Const StoredProcedure As String = "STOREDPROC"
      Public Const IsActive As String = "ESTATUS"
      Public Const IsCommonTemplate As String = "COMMON_TEMPLATE"
      Public Const GenerateXls As String = "GENERATEXLS"
      Public Const GenerateXml As String = "GENERATEXML"
      Public Const MailHelpId As String = "IdHelpMail"
      Public Const Description As String = "Description"
      Public Const ReportType As String = "ReportType"
      Public Const ActualizarPorChk As String = "ActualizarPorChk"
    End Class

    ''' <summary>
    ''' Name stays Nothing; Id, BookWorkSpaceId, IdMailHelp, GenerateXls, GenerateXml and ReportType
    ''' keep 0/False, with ReportType 0 being ReportesDeUsuario.
    ''' </summary>
    Sub New()
      Configuration = ""
      IsBasic = False
      SQLStatement = ""
      ReporteX = True
      StoredProcedure = ""
      IsActive = True
      IsCommonTemplate = False
      Description = ""
      ActualizarPorChk = True
    End Sub

    ''' <summary>
    ''' Only the values 0, 1 and 2 exist; every alias equals one of them, so CRYSTAL = Query = 1,
    ''' and ToString on 1 may return any of the names that share it.
    ''' </summary>
    Public Enum eReportType
      ReportesDeUsuario
      ReportesDeLosModulos
      ReportesInternos
      ' Names the modules use for the reports they create, and the workspace reports.
      Reporte = ReportesDeLosModulos
      BaseQuery = ReportesDeLosModulos
      CRYSTAL = ReportesDeLosModulos
      [Function] = ReportesDeLosModulos
      Query = ReportesDeLosModulos
      WorkSpace = ReportesDeUsuario
      Lista = ReportesDeUsuario
      Estandar = ReportesDeUsuario
      Administrativo = ReportesInternos
      SoloEdicio = ReportesDeLosModulos
    End Enum

#Region "Propiedades"

    Public Property Id As Integer

    Public Property Name As String

    Public Property Configuration As String

    Public Property IsBasic As Boolean

    Public Property SQLStatement As String

    Public Property ReporteX As Boolean

    Public Property BookWorkSpaceId As Integer

    Public Property StoredProcedure As String

    Public Property IsActive As Boolean

    Public Property IsCommonTemplate As Boolean

    Public Property GenerateXls As Boolean

    Public Property GenerateXml As Boolean

    Public Property IdMailHelp As Integer

    Public Property Description As String

    Public Property ReportType As eReportType

    Public Property ActualizarPorChk As Boolean

#End Region

  End Class

End Namespace
