' Stand-in for Crystal Reports (CrystalDecisions.Windows.Forms.CrystalReportViewer), see README.
' It shows which report it holds, with a status bar, and renders nothing.
Namespace CrystalDecisions.Windows.Forms

    Public Enum ToolPanelViewType
        None = 0
        GroupTree = 1
        ParameterPanel = 2
    End Enum

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Private ReadOnly m_Label As New System.Windows.Forms.Label With {.Dock = System.Windows.Forms.DockStyle.Fill, .TextAlign = System.Drawing.ContentAlignment.MiddleCenter}
        Private ReadOnly m_Status As New System.Windows.Forms.StatusBar
        Private m_ReportSource As Object

        Public Sub New()
            Controls.Add(m_Label)
            Controls.Add(m_Status)
        End Sub

        Public Property ReportSource As Object
            Get
                Return m_ReportSource
            End Get
            Set(ByVal value As Object)
                m_ReportSource = value
                Dim rpt = TryCast(value, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                m_Label.Text = If(rpt Is Nothing, "", "Report (renderer not available): " & IO.Path.GetFileName(rpt.FileName))
            End Set
        End Property

        Public Property ActiveViewIndex As Integer
        Public Property DisplayGroupTree As Boolean
        Public Property EnableDrillDown As Boolean
        Public Property EnableRefresh As Boolean
        Public Property SelectionFormula As String = ""
        Public Property ViewTimeSelectionFormula As String = ""
        Public Property ShowCloseButton As Boolean
        Public Property ShowExportButton As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property ShowLogo As Boolean
        Public Property ShowParameterPanelButton As Boolean
        Public Property ShowPrintButton As Boolean
        Public Property ShowRefreshButton As Boolean
        Public Property ToolPanelView As ToolPanelViewType

        ''' <summary>
        ''' Crystal Reports' viewer opens a print dialog here. This stub calls PrintToPrinter, which
        ''' always throws in this stub; when the source is not a ReportDocument, nothing happens.
        ''' </summary>
        Public Sub PrintReport()
            Dim rpt = TryCast(m_ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            If rpt IsNot Nothing Then rpt.PrintToPrinter(1, False, 0, 0)
        End Sub
    End Class

End Namespace
