' Shows a Crystal Reports document in a viewer for one report and lets the user filter, reload,
' print, export it to Excel, Word or PDF, or send it as a PDF by e-mail. On load the form fetches
' the report's questions if the caller gave none and hands them to the filter bar. Reading the
' filter bar's answers into ReportAnswer and then calling LoadReportData builds the ReportDoc that
' every print and export works on. Each handler clears the shared bEnableEvents flag while it
' runs, so a second event arriving meanwhile is ignored, and restores it in Finally.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports DevExpress.XtraBars
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms

Namespace eBook.Forms
Public Class xEBR110014

    ''' <summary>
    ''' Created on first load and used only to fetch the report's question list.
    ''' </summary>
    Private ReportBAL As CLS_ReportBAL
    Private m_ReportInfo As CLS_ReportInfo
    ''' <summary>
    ''' Preset answers handed to the filter bar at load; ReportAnswer holds what the filter bar
    ''' returns.
    ''' </summary>
    Private m_ReportAnswers As ArrayList
    Private m_RPTFilePath As String
    ''' <summary>
    ''' A value above zero turns on the lookup in GetSessionVariables; zero or less skips it.
    ''' </summary>
    Private m_SessionId As Integer

    Public Property Reportinfo As CLS_ReportInfo
        Get
            Return m_ReportInfo
        End Get
        Set(value As CLS_ReportInfo)
            m_ReportInfo = value
        End Set
    End Property

    ''' <summary>
    ''' A caller may fill this before showing the form; when it is Nothing the list is read from the
    ''' database at load.
    ''' </summary>
    Public Property ReportQuestions As List(Of CLS_ReportQuestionInfo)

    Public Property ReportAnswers As ArrayList
        Get
            Return m_ReportAnswers
        End Get
        Set(value As ArrayList)
            m_ReportAnswers = value
        End Set
    End Property

    ''' <summary>
    ''' Answers returned by the filter bar and passed to CLS_Report.LoadRPT; the export handlers
    ''' reuse the document built from the last value set here.
    ''' </summary>
    Public Property ReportAnswer As Hashtable

    Public Property RPTFilePath As String
        Get
            Return m_RPTFilePath
        End Get
        Set(value As String)
            m_RPTFilePath = value
        End Set
    End Property

    Public Property SessionId As Integer
        Get
            Return m_SessionId
        End Get
        Set(value As Integer)
            m_SessionId = value
        End Set
    End Property

    Public Property DestinationEmail As String
    Public Property EmailSubject As String

    Private Sub xEBR110014_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' bStart is cleared before anything else, so the setup below runs once even if Load is
        ' raised again.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                Try
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor

                    FormNameBarStaticItem.Caption = Me.Name
                    HelpBarButtonItem.ImageIndex = 3 ' 2011-06-15 CambioIcono de Ayuda
                    Call GetSessionVariables()

                    ReportBAL = New CLS_ReportBAL
                    ' Reportinfo must be set when no questions were supplied, since its Id is read
                    ' here; a Nothing Reportinfo raises an error that the Catch below shows.
                    If ReportQuestions Is Nothing Then
                        ReportQuestions = ReportBAL.GetReportVariables(Reportinfo.Id)
                    End If

                    FilterBarXtraUserControl1.LoadReportQuestions(ReportQuestions, ReportAnswers)

                    ' With no questions, or with every preset answer already filled in, the filter
                    ' bar is hidden and the report loads at once; otherwise nothing loads until
                    ' the user presses the filter bar's search button.
                    If ReportQuestions.Count = 0 OrElse FilterBarXtraUserControl1.AllQuestionAnswered() Then
                        FilterBarXtraUserControl1.Visible = False
                        ReportAnswer = FilterBarXtraUserControl1.GetReportAnswers()
                        Call LoadReportData()
                    End If
                Catch ex As Exception
                    MessageBox.Show(String.Format("xEBR110014_Activated: {0}", ex.Message))
                Finally
                    Me.Cursor = Cursors.Default
                    ' Restored in Finally, so an error during setup does not leave every other
                    ' handler disabled.
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    Private Sub RefreshBarButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RefreshBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try

                ' Rebuilds the document from the ReportAnswer already stored and does not reread
                ' the filter bar, so edited filters take effect only through the search button.
                Call LoadReportData()

            Catch ex As Exception
                MessageBox.Show(String.Format("RefreshBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Call SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub PrintBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintBarButtonItem.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Prints the document the viewer currently shows, which is the last one
                ' LoadReportData built.
                ReportViewer.PrintReport()
            Catch ex As Exception
                MessageBox.Show(String.Format("PrintBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Call SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    Private Sub ExportExcelBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' The Temp folder sits under the process's current directory, not the executable's
                ' folder, and is created on first use.
                Dim TempDir As String = IO.Path.Combine(Environment.CurrentDirectory, "Temp")
                If Not IO.Directory.Exists(TempDir) Then
                    IO.Directory.CreateDirectory(TempDir)
                End If
                ' The name carries the time down to the second, so two exports within one second
                ' get the same path.
                Dim TempFile As String = IO.Path.Combine(Environment.CurrentDirectory, String.Format("Temp\Report{0}.xls", Format(Now, "yyyyMMddHHmmss")))
                ' ExportReportToExcel opens the file itself and shows its own errors without
                ' rethrowing, so this handler's Catch never sees a failed export.
                Call ExportReportToExcel(ExportFormatType.Excel, TempFile)
            Catch ex As Exception
                MessageBox.Show(String.Format("ExportExcelBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Call SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    Private Sub ExportWordBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportWordBarButtonItem.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim TempDir As String = IO.Path.Combine(Environment.CurrentDirectory, "Temp")
                If Not IO.Directory.Exists(TempDir) Then
                    IO.Directory.CreateDirectory(TempDir)
                End If
                Dim TempFile As String = IO.Path.Combine(Environment.CurrentDirectory, String.Format("Temp\Report{0}.doc", Format(Now, "yyyyMMddHHmmss")))
                ' ExportReport rethrows after showing its message, so a failed export skips
                ' Process.Start and this Catch shows a second message.
                Call ExportReport(ExportFormatType.WordForWindows, TempFile)
                ' Opens the exported file with whatever program the system associates with its
                ' extension.
                Process.Start(TempFile)
            Catch ex As Exception
                MessageBox.Show(String.Format("ExportWordBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Call SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub ExportPDFBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportPDFBarButtonItem.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim TempDir As String = IO.Path.Combine(Environment.CurrentDirectory, "Temp")
                If Not IO.Directory.Exists(TempDir) Then
                    IO.Directory.CreateDirectory(TempDir)
                End If
                Dim TempFile As String = IO.Path.Combine(Environment.CurrentDirectory, String.Format("Temp\Report{0}.pdf", Format(Now, "yyyyMMddHHmmss")))
                ' ExportReportPDF also rethrows, so the file is opened only after a successful
                ' export.
                Call ExportReportPDF(TempFile)
                Process.Start(TempFile)
            Catch ex As Exception
                MessageBox.Show(String.Format("ExportPDFBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Call SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    Private Sub SendByMailBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SendByMailBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                ' This handler does not switch to the wait cursor, though Finally still resets it
                ' to the default.
                Call SetProgramMessage("Enviando el reporte por correo electrónico...")
                ' Stays 0 when no Reportinfo is set.
                Dim IdHelpMail As Integer = 0
                If Reportinfo IsNot Nothing Then
                    IdHelpMail = Reportinfo.IdMailHelp
                End If
                Dim TempDir As String = IO.Path.Combine(Environment.CurrentDirectory, "Temp")
                If Not IO.Directory.Exists(TempDir) Then
                    IO.Directory.CreateDirectory(TempDir)
                End If
                Dim TempFile As String = IO.Path.Combine(Environment.CurrentDirectory, String.Format("Temp\Report{0}.pdf", Format(Now, "yyyyMMddHHmmss")))
                ' A failed export rethrows here, so the mail dialog is not opened without an
                ' attachment.
                Call ExportReport(ExportFormatType.PortableDocFormat, TempFile)
                ' The dialog gets the file by path and is shown modally; Using disposes it once
                ' the user closes it.
                Using RR120010 As New RR120010
                    With RR120010
                        .FileName = TempFile
                        .IdHelpMail = IdHelpMail
                        .SessionId = SessionId
                        .ShowDialog()
                    End With
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Call SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub FilterBarXtraUserControl1_SearchButtonClick(sender As Object, e As EventArgs) Handles FilterBarXtraUserControl1.SearchButtonClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Call SetProgramMessage("Cargando datos...")
                ' Reads the current filter values before loading, so the document reflects what is
                ' on screen now.
                ReportAnswer = FilterBarXtraUserControl1.GetReportAnswers()
                Call LoadReportData()
            Catch ex As Exception
                MessageBox.Show(String.Format("FilterBarXtraUserControl1_SearchButtonClick: {0}", ex.Message))
            Finally
                Call SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

#Region "Export Report"

    Private Sub ExportReportToExcel(ByVal ExportFormat As ExportFormatType, ByVal FileName As String)
        Try
            Dim CrExcelFormatOptions As New ExcelFormatOptions()
            ' With this off, Excel column widths follow the report's objects instead of one fixed
            ' width.
            CrExcelFormatOptions.ExcelUseConstantColumnWidth = False
            Dim CrDiskFileDestinationOptions As New DiskFileDestinationOptions()
            CrDiskFileDestinationOptions.DiskFileName = FileName
            ' Exports the document the viewer shows; if no report has been loaded yet ReportDoc
            ' may be Nothing and the first property access below fails.
            Dim reportDocument1 As ReportDocument = Me.ReportDoc
            reportDocument1.ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
            reportDocument1.ExportOptions.ExportFormatType = ExportFormat
            reportDocument1.ExportOptions.FormatOptions = CrExcelFormatOptions
            reportDocument1.ExportOptions.DestinationOptions = CrDiskFileDestinationOptions
            reportDocument1.Export()
            reportDocument1 = Nothing
            CrExcelFormatOptions = Nothing
            CrDiskFileDestinationOptions = Nothing
            ' The file is opened here, not by the caller, and only when Export returned without an
            ' error.
            Process.Start(FileName)
        Catch ex As Exception
            MessageBox.Show(String.Format("ExportReportToExcel: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Errors are shown here and then rethrown, so the caller's Catch sees a failed export and
    ''' the caller stops. This method serves both the Word export and the e-mail PDF.
    ''' </summary>
    Private Sub ExportReport(ByVal ExportFormat As ExportFormatType, ByVal FileName As String)
        ' Unlike the Excel export, this always uses PdfRtfWordFormatOptions and leaves opening the
        ' file to the caller.
        Try
            Dim CrDiskFileDestinationOptions As New DiskFileDestinationOptions()
            CrDiskFileDestinationOptions.DiskFileName = FileName
            Dim reportDocument1 As ReportDocument = Me.ReportDoc
            reportDocument1.ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
            reportDocument1.ExportOptions.FormatOptions = New PdfRtfWordFormatOptions()
            reportDocument1.ExportOptions.ExportFormatType = ExportFormat
            reportDocument1.ExportOptions.DestinationOptions = CrDiskFileDestinationOptions
            reportDocument1.Export()
            reportDocument1 = Nothing
            CrDiskFileDestinationOptions = Nothing
        Catch ex As Exception
            MessageBox.Show(String.Format("ExportReportToWord: {0}", ex.Message))
            Throw
        End Try
    End Sub

    Private Sub ExportReportPDF(ByVal FileName As String)
        ' The format type is assigned twice; the PortableDocFormat set last is the one in force
        ' when Export runs.
        Try
            Dim CrDiskFileDestinationOptions As New DiskFileDestinationOptions()
            CrDiskFileDestinationOptions.DiskFileName = FileName
            Dim reportDocument1 As ReportDocument = Me.ReportDoc
            reportDocument1.ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
            reportDocument1.ExportOptions.ExportFormatType = ExportFormatType.WordForWindows
            reportDocument1.ExportOptions.ExportFormatOptions = New PdfRtfWordFormatOptions()
            reportDocument1.ExportOptions.ExportFormatType = ExportFormatType.PortableDocFormat
            reportDocument1.ExportOptions.DestinationOptions = CrDiskFileDestinationOptions
            reportDocument1.Export()
            ' Clearing these locals drops only the local references; the form still holds
            ' ReportDoc for later exports.
            reportDocument1 = Nothing
            CrDiskFileDestinationOptions = Nothing
        Catch ex As Exception
            MessageBox.Show(String.Format("ExportReportPDF: {0}", ex.Message))
            Throw
        End Try
    End Sub

#End Region

    Public Function GetSessionVariables() As Boolean
        ' When no session is set the two e-mail properties keep whatever value they already had;
        ' the function returns True in every case.
        If m_SessionId > 0 Then
            Dim SessVars = New CLS_SESS_VARS(SessionId)
            Dim bFlag As Boolean = False
            ' The same bFlag variable is passed to both calls.
            DestinationEmail = SessVars.getVar("EMAIL_FIELD", bFlag)
            EmailSubject = SessVars.getVar("EMAIL_SUBJECT", bFlag)
        End If
        Return True
    End Function

    Private Sub LoadReportData()
        Try
            ' With no Reportinfo the viewer keeps whatever it was showing and nothing is loaded.
            If Reportinfo IsNot Nothing Then
                Dim OldReportDoc As ReportDocument = Me.ReportDoc
                Me.ReportDoc = CLS_Report.LoadRPT(RPTFilePath, ReportAnswer)
                ' The viewer is pointed at the new document before the old one is closed, so it
                ' never shows a disposed document.
                ReportViewer.ReportSource = ReportDoc
                ' The identity check keeps the current document from being disposed if LoadRPT
                ' hands back the same instance.
                If OldReportDoc IsNot Nothing AndAlso OldReportDoc IsNot Me.ReportDoc Then
                    OldReportDoc.Close()
                    OldReportDoc.Dispose()
                End If
                ReportViewer.Refresh()
            End If
        Catch ex As Exception
            ' Errors are shown but not rethrown, so callers such as the Load handler carry on and
            ' restore their state normally.
            MessageBox.Show(String.Format("LoadData: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
