' Stand-in for Crystal Reports (CrystalDecisions.Shared and CrystalDecisions.ReportSource), see README.
Namespace CrystalDecisions.Shared

    Public Enum ExportDestinationType
        NoDestination = 0
        DiskFile = 1
    End Enum

    ''' <summary>
    ''' Only a few of the library's export formats are listed. Engine's Export writes plain text
    ''' whichever value is chosen.
    ''' </summary>
    Public Enum ExportFormatType
        NoFormat = 0
        WordForWindows = 3
        Excel = 4
        PortableDocFormat = 5
    End Enum

    Public Enum OpenReportMethod
        OpenReportByDefault = 0
        OpenReportByTempCopy = 1
    End Enum

    Public Class ExportOptions
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportFormatType As ExportFormatType
        Public Property DestinationOptions As Object
        Public Property FormatOptions As Object
        Public Property ExportFormatOptions As Object
    End Class

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String = ""
    End Class

    Public Class PdfRtfWordFormatOptions
    End Class

    Public Class ExcelFormatOptions
        Public Property ExcelUseConstantColumnWidth As Boolean = True
    End Class

    Public Class ConnectionInfo
        Public Property ServerName As String = ""
        Public Property DatabaseName As String = ""
        Public Property UserID As String = ""
        Public Property Password As String = ""
        Public Property IntegratedSecurity As Boolean
        Public Property LogonProperties As New NameValuePairs2
    End Class

    ' The driver's logon properties of a connection: name/value pairs.
    Public Class NameValuePairs2
        Inherits System.Collections.ArrayList
    End Class

    Public Class TableLogOnInfo
        Public Property ConnectionInfo As New ConnectionInfo
    End Class

    Public Interface IParameterField
    End Interface

End Namespace

Namespace CrystalDecisions.ReportSource

    Public Class RequestContext
    End Class

    Public NotInheritable Class CachedReportConstants
        Private Sub New()
        End Sub
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromHours(6)
    End Class

    Public Interface ICachedReport
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As RequestContext) As String
    End Interface

End Namespace
