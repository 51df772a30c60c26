' Runs configured reports, collects answers to their questions, loads Crystal Reports documents,
' exports or prints them, and opens the forms that publish report files. Each PerformReport
' overload reads the report record and its questions through CLS_ReportBAL, then picks a path.
' Internal reports go to a Crystal, DevExpress or generic viewer form. Other reports run
' eREPORTES.exe with the answers on its command line. LoadReportAnswers is the single place where
' answers are asked for: PerformReport, AnswerReportQuestions, ExportReportToPDF and
' PrintCrystalReport all rely on it, and it marshals to the thread of an open form when needed.
' The instance properties MdiParent, UrlDocumentation and connectionString must be set before a
' PerformReport call, because every viewer form reads them at that moment.
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports System.IO

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Imports System.Windows.Forms
Imports System.Windows.Forms.Application

Imports System.Data.SqlClient
Imports System.Data

Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.Interface
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Funciones

Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors

Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer

Namespace eBook
    Public Class CLS_Report

#Region "Declarations"
        ''' <summary>
        ''' Prefix for every session variable key read in PerformReport, so the keys come out as
        ''' "REPORTE.REPORT_ID", "REPORTE.FILTER_RESP01" and so on.
        ''' </summary>
        Private Const ModuleName As String = "REPORTE."
#End Region

#Region "Members"
        Private m_Id As Integer
        ''' <summary>
        ''' Decides how every viewer form is shown: as an MDI child when this form is an MDI
        ''' container, otherwise as a modal dialog that is disposed on close.
        ''' </summary>
        Private m_MdiParent As Form
        Private m_UrlDocumentation As String
        ''' <summary>
        ''' Starts as an empty string and is passed only to the three-argument LoadRPT in the
        ''' Crystal-with-questions path of PerformReport.
        ''' </summary>
        Private m_connectionString As String = ""
#End Region

#Region "Properties"
        Public Property Id() As Integer
            Get
                Return m_Id
            End Get
            Set(ByVal value As Integer)
                m_Id = value
            End Set
        End Property


        Public Property MdiParent() As Form
            Get
                Return m_MdiParent
            End Get
            Set(ByVal value As Form)
                m_MdiParent = value
            End Set
        End Property

        Public Property UrlDocumentation() As String
            Get
                Return m_UrlDocumentation
            End Get
            Set(ByVal value As String)
                m_UrlDocumentation = value
            End Set
        End Property

        ''' <summary>
        ''' Handed unchanged to CLS_ReportBAL.LoadRPT, so any value set here only affects Crystal
        ''' reports that have questions.
        ''' </summary>
        Public Property connectionString() As String
            Get
                Return m_connectionString
            End Get
            Set(ByVal value As String)
                m_connectionString = value
            End Set
        End Property
#End Region

#Region "Interface Functions"
        ''' <summary>
        ''' Shared, so it is computed once per process from the startup directory when the class's
        ''' shared state is initialized.
        ''' </summary>
        Public Shared ReportPath As String = String.Format("{0}\XLS\Reports\", System.Windows.Forms.Application.StartupPath)
        ''' <summary>
        ''' Built with the current user's initials when the shared state is initialized; a later
        ''' change of [GLOBAL].gUsuario does not update it.
        ''' </summary>
        Public Shared ReportUserPath As String = String.Format("{0}\USERS\{1}\Reports\XLS", System.Windows.Forms.Application.StartupPath, [GLOBAL].gUsuario.Iniciales)

        ''' <summary>
        ''' Resolves the name to an id and defers everything else to the session-based overload,
        ''' including the message shown when the id is not positive.
        ''' </summary>
        Public Function PerformReport(ByVal ReportName As String, ByVal SessionId As Integer) As Integer
            Dim report As New CLS_ReportBAL

            Dim iReportId As Integer = report.GetId(ReportName)
            Return PerformReport(iReportId, SessionId)
        End Function

        '''<summary>Ejecuta un reporte.</summary>
        '''<returns>0=OK, -1=ERROR</returns>
        '''<remarks>
        ''' Genera un reporte.
        '''</remarks>
        Public Function PerformReport(ByVal ReportId As Integer, ByVal SessionId As Integer) As Integer
            ' Never assigned on the normal path, so a completed run and any Exit Function both
            ' return the Integer default 0.
            Dim returnValue As Integer
            ' Collects up to nine answers from the session; stays empty when SessionId is zero or
            ' negative, or when the session is not found.
            Dim lstAnswer As ArrayList = New ArrayList

            Dim strProcess As String

            Dim sessionInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_SESS_VARS

            Dim Error_ As Boolean
            Try
                ' The session can override both the report id and the answers; without a positive
                ' SessionId the given ReportId is used with no answers.
                If SessionId > 0 Then
                    sessionInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_SESS_VARS(SessionId)

                    If sessionInfo.getSessionId() <> 0 Then
                        Dim strTmp As String

                        ' A non-empty REPORT_ID session value replaces the ReportId argument, even
                        ' when a caller resolved it from a name.
                        strTmp = sessionInfo.getVar(String.Format("{0}REPORT_ID", ModuleName), Error_)
                        If strTmp.Length > 0 Then
                            Try
                                ' A value that is not numeric is ignored, leaving the argument's
                                ' id in place.
                                ReportId = CInt(strTmp)
                            Catch ex As Exception
                            End Try
                        End If

                        Dim idx As Integer
                        ' Reads keys FILTER_RESP01 to FILTER_RESP09 in order and skips empty ones,
                        ' so answers shift left: values at 01 and 03 become items 0 and 1.
                        For idx = 1 To 9
                            ' The inner format adds the leading zero, e.g. idx 4 gives
                            ' "REPORTE.FILTER_RESP04".
                            strTmp = sessionInfo.getVar(String.Format("{0}FILTER_RESP{1}", ModuleName, String.Format("0{0}", idx)), Error_)
                            If strTmp.Length > 0 Then
                                Try
                                    lstAnswer.Add(strTmp)
                                Catch ex As Exception
                                End Try
                            End If
                        Next

                        strTmp = sessionInfo.getVar(String.Format("{0}START_PROCESS", ModuleName), Error_)
                        If strTmp.Length > 0 Then
                            Try
                                strProcess = strTmp
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                End If

                ' Exceptions from this call are caught inside it and turned into -1, so that value
                ' passes straight through.
                returnValue = PerformReport(ReportId, lstAnswer, SessionId)
            Catch ex As Exception
                ' An exception while reading the session is only shown, and the method still
                ' returns 0.
                MessageBox.Show(String.Format("PerformReport: {0}", ex.Message))
            End Try

            Return returnValue
        End Function

        ''' <summary>
        ''' Same as the name-based overload above, but with answers supplied directly instead of
        ''' taken from a session.
        ''' </summary>
        Public Function PerformReport(ByVal ReportName As String, ByVal ReportAnswers As ArrayList, ByVal SessionId As Integer) As Integer
            Dim report As New CLS_ReportBAL

            Dim iReportId As Integer = report.GetId(ReportName)
            Return PerformReport(iReportId, ReportAnswers, SessionId)
        End Function

        '''<summary>Ejecuta un reporte.</summary>
        '''<returns>0=OK, -1=ERROR</returns>
        '''<remarks>
        ''' Genera un reporte.
        '''</remarks>
        Public Function PerformReport(ByVal ReportId As Integer, ByVal ReportAnswers As ArrayList, ByVal SessionId As Integer) As Integer
            ' Stays 0 unless an exception reaches the Catch, which sets -1; cancelling a question
            ' dialog also returns 0.
            Dim returnValue As Integer

            ' The external executable name is appended to this value with no separator added here.
            Dim sWorkSpace As String = mod_path_(System.Windows.Forms.Application.StartupPath)
            Dim Answer As String

            Try

                ' Leaving through Exit Function returns 0, not -1, because returnValue is never
                ' copied to the result.
                If Not ReportId > 0 Then
                    MessageBox.Show("No recibí el id del reporte para intentar ejecutarlo", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Function
                End If

                Dim ReportDAL As New CLS_ReportBAL()

                ' Busca si se tiene un reporte dado de alta con 
                ' este identificador
                ' ------------------------------------------------------------------
                Dim objReport As CLS_ReportInfo = ReportDAL.GetReport(ReportId)

                ' Loaded before the existence check below, so the question list is fetched even
                ' for an unknown id.
                Dim ReportQuestions As List(Of CLS_ReportQuestionInfo) = _
                    ReportDAL.GetReportVariables(ReportId)

                ' GetReport is expected to return an object whose Id is not positive when nothing
                ' matches; a Nothing result would raise and return -1.
                If Not objReport.Id > 0 Then
                    MessageBox.Show("Id del Reporte no existente, Id: (" & ReportId & ")", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Function
                End If

                ' Every PushBitacora call in this method uses category 10 and the current user's
                ' ID.
                Dim objBitacora As New CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora()

                ' Sendes reporte interno, genero las pantallas que 
                ' preguntan variables 
                '---------------------------------------------------------------------
                Dim ReportFilePath As String

                ' ReporteX selects an internal report shown in a viewer form; otherwise the report
                ' is run by the external eREPORTES.exe.
                If objReport.ReporteX Then
                    If ReportDAL.IsCrystalReport(ReportId) Then
                        ' When this path is Nothing or blank, nothing is shown, nothing is logged
                        ' and the method returns 0.
                        ReportFilePath = ReportDAL.GetRPTFilePath(System.Windows.Forms.Application.StartupPath, ReportId)

                        If Not ReportFilePath Is Nothing AndAlso Not ReportFilePath.Trim() = "" Then
                            ' With questions, answers are collected and the document is loaded
                            ' here, before the form opens; without questions the form gets the
                            ' path and questions instead.
                            If ReportQuestions.Count > 0 Then
                                Dim oReport As New xEBR110013()
                                With oReport
                                    .SessionId = SessionId
                                    .UrlDocumentation = UrlDocumentation
                                    .Text = objReport.Name.Trim().ToUpper()
                                    .Reportinfo = objReport
                                    .ReportAnswers = ReportAnswers
                                    .RPTFilePath = ReportFilePath

                                    Dim answered As Boolean = True
                                    ' Cancelling the dialog leaves before the log entry is written
                                    ' and before any form is shown.
                                    Dim customAnswers As Hashtable = CLS_Report.LoadReportAnswers(MdiParent, ReportQuestions, ReportAnswers, answered)
                                    If Not answered Then
                                        Exit Function
                                    End If
                                    ' The viewer gets the already loaded document, so the form
                                    ' does not load the file itself in this branch.
                                    .ReportDoc = LoadRPT(ReportFilePath, customAnswers, connectionString)
                                    .ReportViewer.ReportSource = .ReportDoc

                                    ' Logged only after the document loaded, so a load failure
                                    ' that raises is not recorded as a run.
                                    objBitacora.PushBitacora([GLOBAL].gUsuario.ID, 10, String.Format("Ejecutando el reporte [{0}].", .Reportinfo.Name))

                                    ' Show returns at once, so the method returns while the report
                                    ' is still open; ShowDialog blocks until the user closes it
                                    ' and the form is disposed right after.
                                    If Not MdiParent Is Nothing AndAlso MdiParent.IsMdiContainer = True Then
                                        .MdiParent = MdiParent
                                        .Show()
                                    Else
                                        .ShowDialog()
                                        .Dispose()
                                    End If
                                End With
                                ReportFilePath = Nothing
                                GC.Collect()
                            Else
                                ' Receives the empty question list and the raw answers; the
                                ' document is not loaded here.
                                Dim oReport As New xEBR110014()
                                With oReport
                                    .SessionId = SessionId
                                    .UrlDocumentation = UrlDocumentation
                                    .Text = objReport.Name.Trim().ToUpper()
                                    .Reportinfo = objReport
                                    .ReportQuestions = ReportQuestions
                                    .ReportAnswers = ReportAnswers
                                    .RPTFilePath = ReportFilePath

                                    objBitacora.PushBitacora([GLOBAL].gUsuario.ID, 10, String.Format("Ejecutando el reporte [{0}].", .Reportinfo.Name))

                                    If Not MdiParent Is Nothing AndAlso MdiParent.IsMdiContainer = True Then
                                        .MdiParent = MdiParent
                                        .Show()
                                    Else
                                        .ShowDialog()
                                        .Dispose()
                                    End If
                                End With
                                ReportFilePath = Nothing
                                GC.Collect()
                            End If
                        End If
                    ElseIf ReportDAL.IsDxReport(ReportId) Then
                        ' The published .repx is fetched into a Temp folder under the current
                        ' directory, not the startup path.
                        Dim reportFile = ReportDAL.GetPublishedDxReportFilePath(ReportId, Path.Combine(Environment.CurrentDirectory, "Temp"))
                        If Not String.IsNullOrEmpty(reportFile) AndAlso File.Exists(reportFile) Then
                            ' The file must exist after the download; a blank result or a missing
                            ' file raises the exception below, which the Catch turns into -1.
                            Dim report = XtraReport.FromFile(reportFile, True)
                            ' The DevExpress form gets both questions and answers, and no dialog
                            ' is opened here.
                            Dim repForm = New xEBR130010() With {.XtraReport = report, .ReportInfo = objReport, .ReportQuestions = ReportQuestions, .ReportAnswers = ReportAnswers, .UrlDocumentation = UrlDocumentation}
                            objBitacora.PushBitacora([GLOBAL].gUsuario.ID, 10, String.Format("Ejecutando el reporte [{0}].", objReport.Name))
                            With repForm
                                If Not MdiParent Is Nothing AndAlso MdiParent.IsMdiContainer = True Then
                                    .MdiParent = MdiParent
                                    .Show()
                                Else
                                    .ShowDialog()
                                    .Dispose()
                                End If
                            End With
                        Else
                            Throw New System.Exception("No fue posible descargar el archivo repx del reporte.")
                        End If
                    Else
                        ' Logged before questions are asked, so a run cancelled at the dialog is
                        ' still recorded.
                        objBitacora.PushBitacora([GLOBAL].gUsuario.ID, 10, String.Format("Ejecutando el reporte [{0}].", objReport.Name))
                        Dim answered As Boolean = True
                        ' Remains Nothing when the report has no questions, and the form receives
                        ' that Nothing.
                        Dim customAnswers As Hashtable = Nothing
                        If ReportQuestions.Count > 0 Then
                            customAnswers = CLS_Report.LoadReportAnswers(MdiParent, ReportQuestions, ReportAnswers, answered)
                            If Not answered Then
                                Exit Function
                            End If
                        End If
                        ' The constructor receives the original ArrayList, while the ReportAnswers
                        ' property then receives the Hashtable from the dialog.
                        Dim reportForm = New xEBR100016(objReport, ReportAnswers) With {.SessionId = SessionId, .UrlDocumentation = UrlDocumentation, .ReportAnswers = customAnswers}
                        With reportForm
                            If Not MdiParent Is Nothing AndAlso MdiParent.IsMdiContainer = True Then
                                .MdiParent = MdiParent
                                .Show()
                            Else
                                .ShowDialog()
                                .Dispose()
                            End If
                        End With
                    End If
                    ' Runs after every internal branch except when the dialog was cancelled.
                    ReportFilePath = Nothing
                    GC.Collect()

                Else

                    ' Es un reporte Externo (Creado con Clipper)
                    ' Verifico la existencia del modo grafico
                    ' --------------------------------------------------------------------
                    If File.Exists(String.Format("{0}eREPORTES.exe", sWorkSpace)) Then

                        ' COnstruyo los parametros que envio al proceso ejecutador
                        Answer = ""
                        ' Joins non-null answers with single spaces, e.g. {"15", Nothing, "ABC"}
                        ' gives "15 ABC"; the values are not quoted, so an answer containing a
                        ' space becomes two arguments.
                        If Not ReportAnswers Is Nothing AndAlso ReportAnswers.Count > 0 Then
                            For Each objDato As Object In ReportAnswers
                                If Not objDato Is Nothing Then
                                    ' IIf evaluates both branches, so ToString runs on every
                                    ' non-null item either way.
                                    Answer = Answer & IIf(Answer.Trim = "", objDato.ToString(), String.Format(" {0}", objDato))
                                End If
                            Next objDato
                        End If

                        ' The log stores the full command line, e.g. for report 42
                        ' "...eREPORTES.exe 42 15 ABC".
                        objBitacora.PushBitacora([GLOBAL].gUsuario.ID, 10, String.Format("Ejecutando [{0}].", String.Concat(sWorkSpace, "eREPORTES.exe ", objReport.Id, " ", Answer)))
                        ' With Wait True, Shell blocks this thread until eREPORTES.exe exits.
                        Shell(String.Concat(sWorkSpace, "eREPORTES.exe ", objReport.Id, " ", Answer), AppWinStyle.NormalFocus, True)

                    Else
                        ' A missing executable shows a message and returns 0.
                        MessageBox.Show(String.Format("No encuentro el archivo {0}eReportes.exe", sWorkSpace), "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            Catch ex As Exception
                ' Any exception from the branches above, including the failed .repx download, ends
                ' here and returns -1.
                MessageBox.Show(String.Format("ModFunciones.PerformReport: {0}", ex.Message))
                returnValue = -1
            End Try

            Return returnValue
        End Function

        '''<summary>Ejecuta un reporte.</summary>
        '''<returns>0=OK, -1=ERROR</returns>
        '''<remarks>
        ''' Genera un reporte.
        '''</remarks>
        Public Function PerformReport(ByVal ReportId As Integer, ByVal ReportAnswers As ArrayList, ByVal SessionId As Integer, ByVal FileAttachId As Integer) As Integer
            ' Resolves the .rpt file from the FileAttachId attachment instead of the report's own
            ' file, and asks no questions.
            Dim returnValue As Integer

            Dim sWorkSpace As String = mod_path_(System.Windows.Forms.Application.StartupPath)
            Dim Answer As String

            Try

                If Not ReportId > 0 Then
                    MessageBox.Show("No recibí el id del reporte para intentar ejecutarlo", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Function
                End If

                Dim ReportDAL As New CLS_ReportBAL()

                ' Busca si se tiene un reporte dado de alta con 
                ' este identificador
                ' ------------------------------------------------------------------
                Dim objReport As CLS_ReportInfo = ReportDAL.GetReport(ReportId)

                Dim ReportQuestions As List(Of CLS_ReportQuestionInfo) = _
                    ReportDAL.GetReportVariables(ReportId)

                If Not objReport.Id > 0 Then
                    MessageBox.Show("Id del Reporte no existente, Id: (" & ReportId & ")", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Function
                End If

                ' Sendes reporte interno, genero las pantallas que 
                ' preguntan variables 
                '---------------------------------------------------------------------
                Dim ReportFilePath As String

                If objReport.ReporteX Then
                    ' When the path is Nothing or blank, nothing is shown and the method returns
                    ' 0.
                    ReportFilePath = ReportDAL.GetRPTFilePath(FileAttachId, System.Windows.Forms.Application.StartupPath)

                    If Not ReportFilePath Is Nothing AndAlso Not ReportFilePath.Trim() = "" Then
                        ' This overload does not distinguish Crystal from DevExpress reports and
                        ' always opens the Crystal viewer form with the raw answers.
                        Dim oReport As New xEBR110014()
                        With oReport
                            .SessionId = SessionId
                            .UrlDocumentation = UrlDocumentation
                            .Text = objReport.Name.Trim().ToUpper()
                            .Reportinfo = objReport
                            .ReportAnswers = ReportAnswers
                            .RPTFilePath = ReportFilePath

                            If Not MdiParent Is Nothing AndAlso MdiParent.IsMdiContainer = True Then
                                .MdiParent = MdiParent
                                .Show()
                            Else
                                .ShowDialog()
                                .Dispose()
                            End If
                        End With
                    End If

                Else

                    ' Es un reporte Externo (Creado con Clipper)
                    ' Verifico la existencia del modo grafico
                    ' --------------------------------------------------------------------
                    If File.Exists(String.Format("{0}eREPORTES.exe", sWorkSpace)) Then

                        ' Constryo los parametros que envio al proceso ejecutador
                        Answer = ""
                        If Not ReportAnswers Is Nothing AndAlso ReportAnswers.Count > 0 Then
                            For Each objDato As Object In ReportAnswers
                                If Not objDato Is Nothing Then
                                    Answer = Answer & IIf(Answer.Trim = "", objDato.ToString(), String.Format(" {0}", objDato))
                                End If
                            Next objDato
                        End If

                        ' Unlike the three-argument overload, no log entry is written before
                        ' running the external program.
                        Shell(String.Concat(sWorkSpace, "eREPORTES.exe ", objReport.Id, " ", Answer), AppWinStyle.NormalFocus, True)

                    Else
                        MessageBox.Show(String.Format("No encuentro el archivo {0}eReportes.exe", sWorkSpace), "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("ModFunciones.PerformReport: {0}", ex.Message))
                returnValue = -1
            End Try

            Return returnValue
        End Function

        ''' <summary>
        ''' Only the Crystal branch prints directly; the DevExpress and generic branches still open
        ''' viewer forms, and external reports still run eREPORTES.exe.
        ''' </summary>
        Public Function PerformReportToPrinter(ByVal ReportId As Integer, ByVal ReportAnswers As ArrayList, ByVal SessionId As Integer) As Integer
            Dim returnValue As Integer

            Dim sWorkSpace As String = mod_path_(System.Windows.Forms.Application.StartupPath)
            Dim Answer As String

            Try

                If Not ReportId > 0 Then
                    MessageBox.Show("No recibí el id del reporte para intentar ejecutarlo", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Function
                End If

                Dim ReportDAL As New CLS_ReportBAL()

                ' Busca si se tiene un reporte dado de alta con 
                ' este identificador
                ' ------------------------------------------------------------------
                Dim objReport As CLS_ReportInfo = ReportDAL.GetReport(ReportId)

                Dim ReportQuestions As List(Of CLS_ReportQuestionInfo) = _
                    ReportDAL.GetReportVariables(ReportId)

                If Not objReport.Id > 0 Then
                    MessageBox.Show("Id del Reporte no existente, Id: (" & ReportId & ")", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Function
                End If

                ' Sendes reporte interno, genero las pantallas que 
                ' preguntan variables 
                '---------------------------------------------------------------------
                Dim ReportFilePath As String

                If objReport.ReporteX Then
                    If ReportDAL.IsCrystalReport(ReportId) Then
                        ' Crystal report
                        ReportFilePath = ReportDAL.GetRPTFilePath(System.Windows.Forms.Application.StartupPath, ReportId)

                        If Not ReportFilePath Is Nothing AndAlso Not ReportFilePath.Trim() = "" Then
                            Dim oReport As New xEBR110014()
                            With oReport
                                .SessionId = SessionId
                                .UrlDocumentation = UrlDocumentation
                                .Text = objReport.Name.Trim().ToUpper()
                                .Reportinfo = objReport
                                .ReportAnswers = ReportAnswers
                                .RPTFilePath = ReportFilePath

                                ' A new PrinterSettings describes the system's default printer, so
                                ' the output goes there.
                                Dim devPrinter As System.Drawing.Printing.PrinterSettings = New Drawing.Printing.PrinterSettings
                                .ReportDoc.PrintOptions.PrinterName = devPrinter.PrinterName
                                ' Prints one copy, uncollated, with start and end page 0, which
                                ' Crystal Reports treats as all pages.
                                .ReportDoc.PrintToPrinter(1, False, 0, 0)
                            End With
                        End If
                    ElseIf ReportDAL.IsDxReport(ReportId) Then
                        ' Dx report
                        Dim reportFile = ReportDAL.GetPublishedDxReportFilePath(ReportId, Path.Combine(Environment.CurrentDirectory, "Temp"))
                        ' The DevExpress report is shown in its form rather than sent to the
                        ' printer.
                        If Not String.IsNullOrEmpty(reportFile) AndAlso File.Exists(reportFile) Then
                            Dim report = XtraReport.FromFile(reportFile, True)
                            Dim repForm = New xEBR130010() With {.XtraReport = report, .ReportInfo = objReport, .ReportQuestions = ReportQuestions, .ReportAnswers = ReportAnswers, .UrlDocumentation = UrlDocumentation}
                            With repForm
                                If Not MdiParent Is Nothing AndAlso MdiParent.IsMdiContainer = True Then
                                    .MdiParent = MdiParent
                                    .Show()
                                Else
                                    .ShowDialog()
                                    .Dispose()
                                End If
                            End With
                        Else
                            Throw New System.Exception("No fue posible descargar el archivo repx del reporte.")
                        End If
                    Else
                        ' Unlike PerformReport, no questions are asked here: the form answers them
                        ' from the ArrayList passed to the constructor.
                        Dim reportForm = New xEBR100016(objReport, ReportAnswers) With {.SessionId = SessionId, .UrlDocumentation = UrlDocumentation}
                        With reportForm
                            If Not MdiParent Is Nothing AndAlso MdiParent.IsMdiContainer = True Then
                                .MdiParent = MdiParent
                                .Show()
                            Else
                                .ShowDialog()
                                .Dispose()
                            End If
                        End With
                    End If


                Else
                    ' Es un reporte Externo (Creado con Clipper)
                    ' Verifico la existencia del modo grafico
                    ' --------------------------------------------------------------------
                    If File.Exists(String.Format("{0}eREPORTES.exe", sWorkSpace)) Then

                        ' COnstryo los parametros que envio al proceso ejecutador
                        Answer = ""
                        If Not ReportAnswers Is Nothing AndAlso ReportAnswers.Count > 0 Then
                            For Each objDato As Object In ReportAnswers
                                If Not objDato Is Nothing Then
                                    Answer = Answer & IIf(Answer.Trim = "", objDato.ToString(), String.Format(" {0}", objDato))
                                End If
                            Next objDato
                        End If

                        ' The external program is started exactly as in PerformReport, but without
                        ' a log entry.
                        Shell(String.Concat(sWorkSpace, "eREPORTES.exe ", objReport.Id, " ", Answer), AppWinStyle.NormalFocus, True)

                    Else
                        MessageBox.Show(String.Format("No encuentro el archivo {0}eReportes.exe", sWorkSpace), "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("ModFunciones.PerformReport: {0}", ex.Message))
                returnValue = -1
            End Try

            Return returnValue
        End Function
#End Region

#Region "Internal Functions"
        ''' <summary>
        ''' Replaces each question's placeholder in SQLStatement with the user's answer as a quoted
        ''' literal; if there are no questions or the dialog is cancelled, the statement comes back
        ''' unchanged.
        ''' </summary>
        Public Function AnswerReportQuestions(ByVal ParentForm As System.Windows.Forms.Form, _
                                              ByVal SQLStatement As String, _
                                              ByVal ReportQuestions As List(Of CLS_ReportQuestionInfo), _
                                              ByVal DefaultAnswers As ArrayList) As String
            Dim returnValue As String = ""

            ' Starts as False so that the substitution only runs after a confirmed dialog.
            Dim answered As Boolean = False
            If Not ReportQuestions Is Nothing AndAlso ReportQuestions.Count > 0 Then
                Dim customAnswers As Hashtable = LoadReportAnswers(ParentForm, ReportQuestions, DefaultAnswers, answered)
                If answered Then
                    For Each item As CLS_ReportQuestionInfo In ReportQuestions
                        With item
                            ' The type check ignores case, so "fecha" also counts as a date
                            ' question.
                            If String.Compare(.FieldType, "FECHA", True) = 0 Then
                                ' Replace is case-sensitive and replaces every occurrence, so the
                                ' placeholder must appear in the SQL exactly as the trimmed
                                ' upper-case FilterName.
                                SQLStatement = Replace(SQLStatement, .FilterName.Trim().ToUpper(), "'" & Format(customAnswers.Item(item.FilterName.Trim().ToUpper()), "MM/dd/yyyy") & "'")
                            Else
                                ' Single quotes in text answers are doubled, e.g. AB'C becomes
                                ' 'AB''C'; a missing key yields '' because of the concatenation
                                ' with "".
                                SQLStatement = Replace(SQLStatement, .FilterName.Trim().ToUpper(), "'" & Replace(CStr(customAnswers.Item(item.FilterName.Trim().ToUpper()) & ""), "'", "''") & "'")
                            End If
                        End With
                    Next
                End If
            End If


            returnValue = SQLStatement

            Return returnValue
        End Function

        ''' <summary>
        ''' Shows the question dialog and returns its answers as a Hashtable, reporting confirmation
        ''' through bAnswered.
        ''' </summary>
        Public Shared Function LoadReportAnswers(ByVal ParentForm As System.Windows.Forms.Form, _
                                           ByVal ReportQuestions As List(Of CLS_ReportQuestionInfo), _
                                           ByVal DefaultAnswers As ArrayList, _
                                           ByRef bAnswered As Boolean) As Hashtable
            ' With no questions the result is Nothing and bAnswered keeps the caller's value, so
            ' callers that start it at True carry on.
            Dim returnValue As Hashtable = Nothing

            If Not ReportQuestions Is Nothing AndAlso ReportQuestions.Count > 0 Then
                ' A caller on a worker thread (CLS_Subset's background load) has the dialog shown on
                ' the thread of the program's windows: Mono's X11 driver keeps one caret for all
                ' threads, and a dialog with its own thread frees it while the windows paint it.
                Dim WindowsForm As System.Windows.Forms.Form = If(ParentForm, OpenForms.Cast(Of System.Windows.Forms.Form).FirstOrDefault())
                ' When the call comes from a thread other than the one that owns the chosen form,
                ' the method re-runs itself on that form's thread through Invoke and returns that
                ' result.
                If WindowsForm IsNot Nothing AndAlso WindowsForm.InvokeRequired Then
                    ' A ByRef parameter cannot be captured by the lambda, so its value goes
                    ' through this local and is copied back after Invoke.
                    Dim Answered As Boolean = bAnswered
                    returnValue = CType(WindowsForm.Invoke(Function() LoadReportAnswers(ParentForm, ReportQuestions, DefaultAnswers, Answered)), Hashtable)
                    bAnswered = Answered
                    Return returnValue
                End If
                ' Past this point the code runs on the thread that owns the windows, or there is
                ' no open form at all.
                Dim questionForm As New xEBR230013()
                questionForm.ReportQuestions = ReportQuestions
                questionForm.DefaultAnswers = DefaultAnswers

                ' ParentForm can be Nothing here, in which case the dialog is shown with no
                ' explicit owner.
                If questionForm.ShowDialog(ParentForm) = Windows.Forms.DialogResult.OK Then
                    bAnswered = True
                    ' Callers look up keys as the trimmed upper-case FilterName, so GetAnswers
                    ' must use that form.
                    returnValue = questionForm.GetAnswers()
                Else
                    bAnswered = False
                    returnValue = Nothing
                End If
            End If

            Return returnValue
        End Function

        ''' <summary>
        ''' Removes the condition that uses Ctrl's filter name from SQL, together with one adjacent
        ''' AND or OR; on any unsupported shape it sets errorFound and returns SQL unchanged.
        ''' </summary>
        Private Shared Function deleteFilterFromQuery(ByVal SQL As String, ByVal Ctrl As FilterSelectionXtraUserControl, ByRef errorFound As Boolean) As String
            'Defino los parámetros que voy a utilizar
            Dim newSql As String = SQL
            Dim sSearch As String, ii As Integer = 0
            Dim CurrentToken As CLS_Tokenizer = New CLS_Tokenizer
            Dim sTmp As String = ""
            Dim sTok() As String = {}
            Dim bFilterFound As Boolean = False
            ' Cleared on entry so that only this call's outcome is reported.
            errorFound = False

            ' Separo la instrucción SQL en tokens
            CurrentToken.init(SQL)
            ' Tokens are collected until nextToken returns an empty string.
            sTmp = CurrentToken.nextToken()
            While Len(sTmp) > 0
                ' The array grows by one element per token.
                ReDim Preserve sTok(ii)
                sTok(ii) = sTmp
                sTmp = CurrentToken.nextToken()
                ii = ii + 1
            End While
            ' Busco el token correspondiente a filtro
            sSearch = UCase(Ctrl.FilterName.Trim().ToString())
            ii = 0
            ' After Exit For, ii holds the index of the first match; without a match the flag
            ' stays False.
            For ii = 0 To sTok.Length - 1
                If sTok(ii) = sSearch Then
                    bFilterFound = True
                    Exit For
                End If
            Next ii

            If Not bFilterFound Then
                ' El Error es que si no se encuentra el token que se busca, entonces no será
                ' posible volver a construir una instrucción SQL interpretable
                errorFound = True
                Return SQL
            End If

            ' The condition must take the form column, operator, filter, so it needs three tokens
            ' before it; a filter among the first three tokens is rejected.
            If ii - 3 < 0 Then
                errorFound = True
                Return SQL
            Else
                ' Verifico que condición va antes.
                ' puede ser que llegue la palabra "where" o un parentesis "("
                If sTok(ii - 3) = "WHERE" Or sTok(ii - 3) = "(" Then
                    ' Following WHERE or "(", the next token must be AND/OR (removed too) or ")"
                    ' (kept). For tokens WHERE,A,=,@F,AND,B,=,1 this leaves WHERE,B,=,1.
                    If ii + 1 > sTok.Length - 1 Then
                        ' Si no hay mas tokens aqui la instruccion seria mala
                        errorFound = True
                        Return SQL
                    ElseIf sTok(ii + 1) = "AND" Or sTok(ii + 1) = "OR" Then
                        ' Voy a borrar este condicional, debo borrar también el and o el or que le sigue
                        sTok(ii + 1) = ""
                    ElseIf sTok(ii + 1) = ")" Then
                        ' Esta condición esta rodeada de paréntesis
                    Else
                        ' El tipo de instrucción no soportada
                        errorFound = True
                        Return SQL
                    End If
                    ' Borro los tokens
                    sTok(ii) = ""
                    ' Blanks the operator and the column; blank entries are dropped when the
                    ' statement is rebuilt.
                    sTok(ii - 1) = ""
                    sTok(ii - 2) = ""
                ElseIf sTok(ii - 3) = "AND" Or sTok(ii - 3) = "OR" Then
                    ' El and o el or me sobrará
                    sTok(ii) = ""
                    ' Removing the preceding AND or OR keeps the condition that comes after
                    ' intact, e.g. WHERE,A,=,1,AND,B,=,@F becomes WHERE,A,=,1.
                    sTok(ii - 1) = ""
                    sTok(ii - 2) = ""
                    sTok(ii - 3) = "" ' Note que sTok tiene que ser diferente de (WHERE, "(")
                Else
                    ' No existe el token en esta posición.
                    errorFound = True
                    Return SQL
                End If
            End If
            ' Construyo nuevamente la instruccion SQL
            newSql = ""
            ' Rebuilds with one space after each kept token, so the result has normalized spacing
            ' and a trailing space.
            For ii = 0 To sTok.Length - 1
                If sTok(ii).Length > 0 Then
                    newSql = newSql & sTok(ii) & " "
                End If
            Next ii
            Return newSql
        End Function
        Private Shared Function removePar(ByVal sql As String, ByRef found As Boolean) As String
            ' Busco un par de parentesis "( )"
            ' Separo instrucciones
            Dim CurrentToken As CLS_Tokenizer = New CLS_Tokenizer
            Dim sTmp As String = "", ii As Integer = 0
            Dim sTok() As String = {}
            found = False

            ' Separo la instrucción SQL en tokens
            CurrentToken.init(sql)
            sTmp = CurrentToken.nextToken()
            While Len(sTmp) > 0
                ReDim Preserve sTok(ii)
                sTok(ii) = sTmp
                sTmp = CurrentToken.nextToken()
                ii = ii + 1
            End While

            Dim newSql As String = ""
            ' A single pass only sees pairs that are adjacent in the token list: "( ( ) )" loses
            ' the inner pair, while found is True, so repeating until found is False also clears
            ' nested pairs.
            For ii = 0 To sTok.Length - 1
                If sTok(ii).Length > 0 Then
                    newSql = newSql & sTok(ii) & " "
                    If sTok(ii) = ")" Then
                        If ii > 0 Then
                            ' Replace works on the text built so far and removes every "( ) " in
                            ' it, not just the latest one.
                            If sTok(ii - 1) = "(" Then
                                ' Quitar par
                                newSql = newSql.Replace("( ) ", "")
                                found = True
                            End If
                        End If
                    End If
                End If
            Next ii

            Return newSql
        End Function

        ''' <summary>
        ''' Turns "WHERE AND" into "WHERE", e.g. after removePar has reduced "WHERE ( ) AND B = 1";
        ''' OR following WHERE is left alone.
        ''' </summary>
        Private Shared Function removeWhereAnd(ByVal sql As String, ByRef found As Boolean) As String
            'Defino los parámetros que voy a utilizar
            Dim ii As Integer = 0
            Dim CurrentToken As CLS_Tokenizer = New CLS_Tokenizer
            Dim sTmp As String = ""
            Dim sTok() As String = {}
            found = False

            ' Separo la instrucción SQL en tokens
            CurrentToken.init(sql)
            sTmp = CurrentToken.nextToken()
            While Len(sTmp) > 0
                ReDim Preserve sTok(ii)
                sTok(ii) = sTmp
                sTmp = CurrentToken.nextToken()
                ii = ii + 1
            End While

            'Busco un AND que este despues de un WHERE
            Dim newSql As String = ""
            For ii = 0 To sTok.Length - 1
                If sTok(ii).Length > 0 Then
                    newSql = newSql & sTok(ii) & " "
                    If sTok(ii) = "AND" Then
                        If ii > 0 Then
                            ' Only an AND that comes right after WHERE in the token list triggers
                            ' the rewrite.
                            If sTok(ii - 1) = "WHERE" Then
                                ' Reemplazar [WHERE AND] por [WHERE]
                                newSql = newSql.Replace("WHERE AND", "WHERE")
                                found = True
                            End If
                        End If
                    End If
                End If
            Next ii

            Return newSql
        End Function
        ''' <summary>
        ''' Loads an .rpt file, logs every table on with the configured credentials, and points each
        ''' table at a stored procedure created from ReportName and ReportQuery; returns Nothing on
        ''' bad input or failure.
        ''' </summary>
        Private Shared Function LoadRPT(ByVal FilePath As String, _
                                        ByVal ReportName As String, _
                                        ByVal ReportQuery As String, _
                                        ByVal UseUserStoredProcedure As Boolean) As CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim returnValue As ReportDocument = Nothing

            Dim myReportDocument As ReportDocument = Nothing
            Dim myConnection As ConnectionInfo
            Dim myDatabase As Database
            Dim myTables As Tables

            Try

                ' All three strings must be non-blank; otherwise a message is shown and Nothing is
                ' returned.
                If Not FilePath Is Nothing AndAlso Not FilePath.Trim() = "" _
                    AndAlso Not ReportName Is Nothing AndAlso _
                    Not ReportName.Trim() = "" AndAlso _
                    Not ReportQuery Is Nothing AndAlso _
                    Not ReportQuery.Trim() = "" Then

                    myReportDocument = New ReportDocument
                    myReportDocument.Close()

                    ' The file is opened by temporary copy, so the document works on a copy rather
                    ' than the file itself.
                    myReportDocument.Load(FilePath, OpenReportMethod.OpenReportByTempCopy)

                    ' Credentials come from [GLOBAL].CONFIG, not from a connection string.
                    myConnection = New ConnectionInfo
                    With myConnection
                        .ServerName = [GLOBAL].CONFIG.Server
                        .DatabaseName = [GLOBAL].CONFIG.DbSystem
                        .UserID = [GLOBAL].CONFIG.Username
                        .Password = [GLOBAL].CONFIG.Password
                    End With


                    myDatabase = myReportDocument.Database
                    myTables = myDatabase.Tables
                    ' The logon info has to be applied per table; Crystal keeps connection data on
                    ' each table separately.
                    For Each myTable As Table In myTables
                        Dim myTableLogonInfo As TableLogOnInfo = myTable.LogOnInfo
                        myTableLogonInfo.ConnectionInfo = myConnection
                        myTable.ApplyLogOnInfo(myTableLogonInfo)
                        ' CreateStoredProcedure is called once for each table in the report.
                        Dim spName = New CLS_ReportBAL().CreateStoredProcedure(ReportName, ReportQuery)
                        If Not spName Is Nothing AndAlso Not spName.Trim() = "" Then
                            Try
                                ' Location takes the form database.dbo.procedure, e.g. DbSystem
                                ' "DB1" and procedure "SP_X" give "DB1.dbo.SP_X"; a failure is
                                ' shown and the loop continues.
                                myTable.Location = [GLOBAL].CONFIG.DbSystem & ".dbo." & spName.Trim()
                            Catch ex As Exception
                                MessageBox.Show("No pude cambiar la tabla: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try
                        End If
                    Next
                    myDatabase.Dispose()
                    myTables.Dispose()

                    myConnection.LogonProperties.Clear()
                    myConnection = Nothing
                    myReportDocument.Database.Dispose()
                    myDatabase.Dispose()

                    GC.Collect()

                    ' The document is returned open; disposing it is left to the caller.
                    Return myReportDocument
                Else
                    MessageBox.Show("LoadRPT: No recibí los parámetros completos.")
                End If
            Catch ex As Exception
                ' On failure the partly built document is closed and disposed, so Nothing is
                ' returned instead of a half-loaded document.
                If myReportDocument IsNot Nothing Then
                    myReportDocument.Close()
                    myReportDocument.Dispose()
                End If
                GC.Collect()
                MessageBox.Show("ModFunciones.LoadRPT: " & ex.Message & vbCrLf & ex.StackTrace)
            End Try

            Return returnValue
        End Function

        ''' <summary>
        ''' Delegates to CLS_ReportBAL.LoadRPT with the answers Hashtable as parameters; used by
        ''' ExportReportToPDF and PrintCrystalReport.
        ''' </summary>
        Public Shared Function LoadRPT(ByVal FilePath As String, _
                                       ByVal ReportParameters As Hashtable) As CrystalDecisions.CrystalReports.Engine.ReportDocument
            Return CLS_ReportBAL.LoadRPT(FilePath, ReportParameters)
        End Function
        ''' <summary>
        ''' Same as above with an explicit connection string; PerformReport passes its
        ''' connectionString property here.
        ''' </summary>
        Public Shared Function LoadRPT(ByVal FilePath As String, _
                                       ByVal ReportParameters As Hashtable, _
                                       ByVal p_connectionString As String) As CrystalDecisions.CrystalReports.Engine.ReportDocument
            Return CLS_ReportBAL.LoadRPT(FilePath, ReportParameters, p_connectionString)
        End Function

        ''' <summary>
        ''' Binds an in-memory DataSet as the report's data source, so no database logon is applied;
        ''' returns Nothing on a blank path or on failure.
        ''' </summary>
        Private Shared Function LoadRPTForXMLData(ByVal FilePath As String, ByVal ds As DataSet) As CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim returnValue As ReportDocument = Nothing
            Dim myReportDocument As ReportDocument = Nothing

            Try

                If Not FilePath Is Nothing AndAlso Not FilePath.Trim() = "" Then
                    myReportDocument = New ReportDocument()
                    myReportDocument.Load(FilePath, OpenReportMethod.OpenReportByTempCopy)

                    myReportDocument.SetDataSource(ds)

                    Return myReportDocument
                Else
                    MessageBox.Show("LoadRPTForXMLData: No recibí los parámetros completos.")
                End If
            Catch ex As Exception
                If myReportDocument IsNot Nothing Then
                    myReportDocument.Close()
                    myReportDocument.Dispose()
                End If
                MessageBox.Show("LoadRPTForXMLData: " & ex.Message)
            End Try

            Return returnValue
        End Function

        ''' <summary>
        ''' Opens the publisher dialog for a DevExpress .repx file under category "DxReport"; the
        ''' result is True only when the dialog ends with OK.
        ''' </summary>
        Public Shared Function PerformDxPublisherForm(ByVal ReportId As Integer, ByVal ReportName As String) As Boolean
            Dim returnValue As Boolean
            Try
                Using publisherForm As New xEBR240010("Publicar Archivo de DevExpress", "DxReport", ReportId, "Reporte:", ReportName, "Archivo:", "Seleccione archivo de repx", "Archivos Reporte DevExpress (*.repx)|*.repx")
                    With publisherForm
                        ' The Using block disposes the dialog after this comparison.
                        returnValue = .ShowDialog() = DialogResult.OK
                    End With
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("PerformDxPublisherForm: {0}", ex.Message))
            End Try

            Return returnValue
        End Function

        ''' <summary>
        ''' Publishes a Crystal .rpt under "dbCONF_REPORTES"; returns True whenever the dialog
        ''' closes, even when it was cancelled, and False only on an exception.
        ''' </summary>
        Public Shared Function PerformRPTPublisherForm(ByVal ReportId As Integer, ByVal ReportName As String) As Boolean
            Dim returnValue As Boolean
            Try
                Using publisherForm As New xEBR240010("Publicar Archivo de Crystal Reports", "dbCONF_REPORTES", ReportId, "Reporte:", ReportName, "Archivo:", "Seleccione archivo de rpt", "Archivos de Crystal Reports (*.rpt)|*.rpt")
                    With publisherForm
                        .ShowDialog()
                        returnValue = True
                    End With
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("PerformRPTPublisherForm: {0}", ex.Message))
            End Try

            Return returnValue
        End Function
        ''' <summary>
        ''' Publishes a png or jpg logo under "eAccountingSystem"; like the RPT variant, it returns
        ''' True whatever the dialog result.
        ''' </summary>
        Public Shared Function PerformLogoPublisherForm(ByVal ReportId As Integer, ByVal ReportName As String) As Boolean
            Dim returnValue As Boolean
            Try
                Using publisherForm As New xEBR240010("Publicar Logo para sistema contable", _
                                                      "eAccountingSystem", _
                                                      ReportId, _
                                                      "Sistema Contable:", _
                                                      ReportName, _
                                                      "Archivo:", _
                                                      "Seleccione archivo", _
                                                      "Imágenes (*.png;*jpg)|*.png;*.jpg")
                    With publisherForm
                        .ShowDialog()
                        returnValue = True
                    End With
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("PerformRPTPublisherForm: {0}", ex.Message))
            End Try

            Return returnValue
        End Function

        ''' <summary>
        ''' Publishes a formatted .xls file under "XLSReport"; returns True whatever the dialog
        ''' result.
        ''' </summary>
        Public Shared Function PerformExcelPublisherForm(ByVal ReportId As Integer, ByVal ReportName As String) As Boolean
            Dim returnValue As Boolean
            Try
                Using publisherForm As New xEBR240010("Publicar Archivo de Excel Formateado", "XLSReport", ReportId, "Reporte:", ReportName, "Archivo:", "Seleccione archivo de Excel", "Archivos de Excel (*.xls)|*.xls")
                    With publisherForm
                        .ShowDialog()
                        returnValue = True
                    End With
                End Using

            Catch ex As Exception
                MessageBox.Show(String.Format("PerformExcelPublisherForm: {0}", ex.Message))
            End Try

            Return returnValue
        End Function

        ''' <summary>
        ''' Exports with no preset answers, so the user fills in every question.
        ''' </summary>
        Public Function GetPDFFileName(ByVal ReportName As String) As String
            Return GetPDFFileName(ReportName, New ArrayList())
        End Function

        Public Function GetPDFFileName(ByVal ReportName As String, ByVal ReportAnswers As ArrayList) As String
            ' The PDF goes to StartupPath\USERS\<initials>\CRM\PDF\, one folder per user.
            Dim reportDirectory As String = String.Format("{0}\USERS\{1}\CRM\PDF\", System.Windows.Forms.Application.StartupPath, [GLOBAL].gUsuario.Iniciales)

            Return ExportReportToPDF(ReportName, ReportAnswers, reportDirectory)
        End Function

        ''' <summary>
        ''' Exports the named Crystal report as a PDF into Directory and returns the full path;
        ''' returns "" when the dialog is cancelled, the report or file is not found, or an
        ''' exception occurs.
        ''' </summary>
        Public Function ExportReportToPDF(ByVal ReportName As String, ByVal ReportAnswers As ArrayList, ByVal Directory As String) As String
            Dim returnValue As String = ""

            Try

                Dim ReportDAL As New CLS_ReportBAL

                ' Looked up by name, unlike PerformReport, which works from an id.
                Dim objReport As CLS_ReportInfo = ReportDAL.GetReport(ReportName)
                If objReport.Id > 0 Then

                    Dim ReportFilePath As String = ReportDAL.GetRPTFilePath(System.Windows.Forms.Application.StartupPath, objReport.Id)
                    If Not String.IsNullOrEmpty(ReportFilePath) Then
                        Dim ReportQuestions As List(Of CLS_ReportQuestionInfo) = _
                                        ReportDAL.GetReportVariables(objReport.Id)

                        Dim answered As Boolean = True
                        ' With no parent, LoadReportAnswers falls back to the first open form for
                        ' the dialog.
                        Dim customAnswers As Hashtable = CLS_Report.LoadReportAnswers(Nothing, ReportQuestions, ReportAnswers, answered)
                        If Not answered Then
                            Return ""
                        End If
                        Dim myReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument = LoadRPT(ReportFilePath, customAnswers)
                        ' The name carries a timestamp down to the second, so exports of the same
                        ' report within one second get the same name.
                        Dim fileName As String = String.Format("{0}_{1}.pdf", ReportName, Format(Date.Now, "yyyyMMddHHmmss"))
                        Dim fullPath As String = Path.Combine(Directory, fileName)
                        ' The folder is created on demand, including any missing parent folders.
                        If Not IO.Directory.Exists(Directory) Then
                            IO.Directory.CreateDirectory(Directory)
                        End If
                        Dim diskOpts As New DiskFileDestinationOptions()
                        diskOpts.DiskFileName = fullPath
                        With myReportDocument
                            .ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
                            .ExportOptions.ExportFormatType = ExportFormatType.WordForWindows

                            .ExportOptions.ExportFormatOptions = New PdfRtfWordFormatOptions()
                            ' This later assignment replaces WordForWindows, so the file is
                            ' written as PDF.
                            .ExportOptions.ExportFormatType = ExportFormatType.PortableDocFormat
                            .ExportOptions.DestinationOptions = diskOpts
                            ' The document is closed and disposed right after the export, so only
                            ' the path outlives this call.
                            .Export()
                            .Close()
                            .Dispose()
                        End With
                        diskOpts = Nothing

                        returnValue = fullPath
                        Return returnValue
                    Else
                        MessageBox.Show("No fue posible encontrar la ruta donde se guarda el archivo RPT.")
                    End If
                Else
                    MessageBox.Show("No encuentro la configuración del reporte.")
                End If
                ' Reached only through the two "not found" branches, after their message.
                Return ""
            Catch ex As Exception
                ' returnValue is still "" here, so callers get an empty path.
                MessageBox.Show(String.Format("ExportReportToPDF: {0}", ex.Message))
            End Try

            Return returnValue

        End Function

        ''' <summary>
        ''' Prints the named Crystal report to the default printer after asking its questions; True
        ''' only after printing, False on cancel, on a missing report or file, or on an exception.
        ''' </summary>
        Public Function PrintCrystalReport(ByVal ReportName As String, ByVal ReportAnswers As ArrayList) As Boolean
            Dim returnValue As Boolean

            Try

                Dim ReportDAL As New CLS_ReportBAL

                Dim objReport As CLS_ReportInfo = ReportDAL.GetReport(ReportName)
                If objReport.Id > 0 Then

                    Dim ReportFilePath As String = ReportDAL.GetRPTFilePath(System.Windows.Forms.Application.StartupPath, objReport.Id)
                    If Not String.IsNullOrEmpty(ReportFilePath) Then
                        Dim ReportQuestions As List(Of CLS_ReportQuestionInfo) = _
                                        ReportDAL.GetReportVariables(objReport.Id)

                        Dim answered As Boolean = True
                        Dim customAnswers As Hashtable = CLS_Report.LoadReportAnswers(Nothing, ReportQuestions, ReportAnswers, answered)
                        If Not answered Then
                            Return False
                        End If
                        Dim myReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument = LoadRPT(ReportFilePath, customAnswers)

                        With myReportDocument
                            .ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
                            .ExportOptions.ExportFormatType = ExportFormatType.WordForWindows

                            .ExportOptions.ExportFormatOptions = New PdfRtfWordFormatOptions()
                            .ExportOptions.ExportFormatType = ExportFormatType.PortableDocFormat

                            Dim devPrinter As Drawing.Printing.PrinterSettings = New Drawing.Printing.PrinterSettings


                            ' A new PrinterSettings gives the default printer's name.
                            .PrintOptions.PrinterName = devPrinter.PrinterName
                            .PrintToPrinter(1, False, 0, 0)
                            .Close()
                            .Dispose()
                        End With
                        returnValue = True
                        Return returnValue
                    Else
                        MessageBox.Show("No fue posible encontrar la ruta donde se guarda el archivo RPT.")
                    End If
                Else
                    MessageBox.Show("No encuentro la configuración del reporte.")
                End If
                ' Reached only after one of the two "not found" messages.
                Return False
            Catch ex As Exception
                ' returnValue is still False here, so the exception results in False.
                MessageBox.Show(String.Format("ExportReportToPDF: {0}", ex.Message))
            End Try

            Return returnValue

        End Function
#End Region


    End Class


End Namespace
