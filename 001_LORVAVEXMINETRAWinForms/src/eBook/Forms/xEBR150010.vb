' Opens a DevExpress report designer that can bind the report to data from a stored procedure
' before showing it. The caller sets the properties before the form loads. The Load handler then
' creates an empty report if none was given and calls LoadDataSource. That method binds data only
' when the report has no data source yet and ReportInfo is set, and it passes ReportQuestions to
' CLS_Report.LoadReportAnswers. The filled report is then opened in the MDI design controller.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.Forms
Partial Public Class xEBR150010
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' These designer-generated components make up the ribbon pages, tabbed MDI area and dock
    ''' panels of the report designer; they are wired up in the form's designer file.
    ''' </summary>
    Friend WithEvents XrDesignRibbonPageGroup6 As DevExpress.XtraReports.UserDesigner.XRDesignRibbonPageGroup
    Friend WithEvents XrDesignRibbonPageGroup7 As DevExpress.XtraReports.UserDesigner.XRDesignRibbonPageGroup
    Friend WithEvents XrDesignRibbonPageGroup8 As DevExpress.XtraReports.UserDesigner.XRDesignRibbonPageGroup
    Friend WithEvents PrintPreviewRibbonPage1 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPage
    Friend WithEvents PrintPreviewRibbonPageGroup1 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
    Friend WithEvents PrintPreviewRibbonPageGroup2 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
    Friend WithEvents PrintPreviewRibbonPageGroup3 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
    Friend WithEvents PrintPreviewRibbonPageGroup4 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
    Friend WithEvents PrintPreviewRibbonPageGroup5 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
    Friend WithEvents PrintPreviewRibbonPageGroup6 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
    Friend WithEvents PrintPreviewRibbonPageGroup7 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
    Friend WithEvents XrHtmlRibbonPage1 As DevExpress.XtraReports.UserDesigner.XRHtmlRibbonPage
    Friend WithEvents XrDesignRibbonPageGroup9 As DevExpress.XtraReports.UserDesigner.XRDesignRibbonPageGroup
    Friend WithEvents XrDesignMdiController1 As DevExpress.XtraReports.UserDesigner.XRDesignMdiController
    Friend WithEvents XrTabbedMdiManager1 As DevExpress.XtraReports.UserDesigner.XRTabbedMdiManager
    Friend WithEvents TabbedView1 As DevExpress.XtraBars.Docking2010.Views.Tabbed.TabbedView
    Friend WithEvents XrDesignDockManager1 As DevExpress.XtraReports.UserDesigner.XRDesignDockManager
    Friend WithEvents panelContainer3 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents GroupAndSortDockPanel1 As DevExpress.XtraReports.UserDesigner.GroupAndSortDockPanel
    Friend WithEvents GroupAndSortDockPanel1_Container As DevExpress.XtraReports.UserDesigner.DesignControlContainer
    Friend WithEvents ErrorListDockPanel1 As DevExpress.XtraReports.UserDesigner.ErrorListDockPanel
    Friend WithEvents ErrorListDockPanel1_Container As DevExpress.XtraReports.UserDesigner.DesignControlContainer
    Friend WithEvents ToolBoxDockPanel1 As DevExpress.XtraReports.UserDesigner.ToolBoxDockPanel
    Friend WithEvents ToolBoxDockPanel1_Container As DevExpress.XtraReports.UserDesigner.DesignControlContainer
    Friend WithEvents panelContainer1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents panelContainer2 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents ReportExplorerDockPanel1 As DevExpress.XtraReports.UserDesigner.ReportExplorerDockPanel
    Friend WithEvents ReportExplorerDockPanel1_Container As DevExpress.XtraReports.UserDesigner.DesignControlContainer
    Friend WithEvents FieldListDockPanel1 As DevExpress.XtraReports.UserDesigner.FieldListDockPanel
    Friend WithEvents FieldListDockPanel1_Container As DevExpress.XtraReports.UserDesigner.DesignControlContainer
    Friend WithEvents PropertyGridDockPanel1 As DevExpress.XtraReports.UserDesigner.PropertyGridDockPanel
    Friend WithEvents PropertyGridDockPanel1_Container As DevExpress.XtraReports.UserDesigner.DesignControlContainer

#Region "Properties"

    ''' <summary>
    ''' Set by the caller before Load runs. XtraReport may be left Nothing, and ReportInfo being
    ''' Nothing skips data binding entirely.
    ''' </summary>
    Public Property XtraReport As DevExpress.XtraReports.UI.XtraReport
    Public Property ReportFileName As String
    Public Property ReportInfo As CLS_ReportInfo
    ''' <summary>
    ''' Both ReportQuestions and ReportInfo must be set for data loading. A Nothing ReportQuestions
    ''' is still passed to LoadReportAnswers, but the parameter sync below is then skipped.
    ''' </summary>
    Public Property ReportQuestions As List(Of CLS_ReportQuestionInfo)

#End Region
#Region "Form/Control Methods"

    Private Sub xEBR150010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The form is shown before the data load, so it is already on screen while
            ' LoadReportAnswers runs with this form passed to it.
            Show()
            'initialize a new empty report
            If XtraReport Is Nothing Then XtraReport = New DevExpress.XtraReports.UI.XtraReport()
            'The following method is for loading the required parameters for the report
            LoadDataSource()
            'Assign the report to XRDesignMdiController1 control
            XrDesignMdiController1.OpenReport(XtraReport)
            ' ActiveDesignPanel is the panel that OpenReport just created, so the file name can
            ' only be set after the report is opened.
            XrDesignMdiController1.ActiveDesignPanel.FileName = ReportFileName
        Catch ex As Exception
            ' Any failure, including one thrown inside LoadDataSource, ends the Load handler here
            ' with a message box, and the form stays open.
            MessageBox.Show($"xEBR150010_Load: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Always returns True; the result does not say whether data was bound.
    ''' </summary>
    Private Function LoadDataSource() As Boolean
        ' A report that already has a DataSource is left untouched, so reopening a bound report
        ' does not query again.
        If XtraReport.DataSource Is Nothing AndAlso ReportInfo IsNot Nothing Then
            Dim verified As Boolean = True
            Dim reportAnswers = CLS_Report.LoadReportAnswers(Me, ReportQuestions, New ArrayList(), verified)
            ' Data is loaded only when verified is still True after LoadReportAnswers returns;
            ' otherwise the report opens without data.
            If verified Then
                'Instantiate the BAL object
                Dim BALReports = New CLS_ReportBAL()
                'Execute the Stored procedure and load the table
                Dim reportTable = BALReports.GetReportTableFromStoredProcedure(ReportInfo, reportAnswers)
                ' The table is named after the stored procedure so that DataMember below can find
                ' it inside the DataSet.
                reportTable.TableName = ReportInfo.StoredProcedure
                'Instantiate a DataSet object
                Dim reportDataset = New DataSet("ReportDataset")
                'Then add the DataTable to the DataSet object
                reportDataset.Tables.Add(reportTable)
                'Then add / update the Filter parameters for the report
                If ReportQuestions IsNot Nothing Then
                    For Each reportQuestion As CLS_ReportQuestionInfo In ReportQuestions
                        ' Report parameter names drop the "@" of the filter name, while
                        ' reportAnswers is keyed by the full filter name. For example,
                        ' "@StartDate" maps to the parameter "StartDate" and reads
                        ' reportAnswers("@StartDate").
                        Dim param = XtraReport.Parameters(reportQuestion.FilterName.Replace("@", ""))
                        If param Is Nothing Then
                            ' A new parameter takes its Type from the runtime type of the answer,
                            ' so the answer for each question must be a non-Nothing value here.
                            XtraReport.Parameters.Add(New DevExpress.XtraReports.Parameters.Parameter With {.Description = reportQuestion.FilterPrompt,
                                                                                                         .Name = reportQuestion.FilterName.Replace("@", ""),
                                                                                                         .Value = reportAnswers(reportQuestion.FilterName),
                                                                                                         .Type = reportAnswers(reportQuestion.FilterName).GetType})
                        Else
                            ' An existing parameter keeps its type and description; only its value
                            ' is replaced.
                            param.Value = reportAnswers(reportQuestion.FilterName)
                        End If
                    Next
                End If
                'Then assign the DataTable
                XtraReport.RequestParameters = False
                ' DataMember must match the table name set above, or the report would not select
                ' that table from the DataSet.
                XtraReport.DataMember = reportTable.TableName
                XtraReport.DataSource = reportDataset
            End If
        End If
        Return True
    End Function

#End Region

End Class
End Namespace
