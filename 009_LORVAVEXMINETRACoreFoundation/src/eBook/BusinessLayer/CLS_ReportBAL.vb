' Business layer for report definitions and their question variables. It delegates storage to two
' DAL objects built in the constructor and keeps their connection strings in step through the
' ConnectionString property. It also links reports to attached files under module keys (Crystal
' RPT, DxReport, XLS), downloading or uploading them through CLS_FileAttach. It runs report
' queries as stored procedures, raw SQL or parameter-substituted text, writes result tables to
' XML, and loads Crystal ReportDocument files with their table logons re-pointed. Set
' ConnectionString before any data call, and set BasicReport before Save, because Save reads it.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Funciones
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects


Namespace eBook.BusinessLayer

    ''' <summary>
    ''' The class holds no report data itself: each call goes to m_ReportDal or m_ReportQuestionDal,
    ''' or builds a short-lived CLS_FileAttach.
    ''' </summary>
    Public Class CLS_ReportBAL
        ''' <summary>
        ''' Handles report rows, their stored procedures and their attachment cleanup; it is created
        ''' once in New and shared by every report method.
        ''' </summary>
        Private m_ReportDal As CLS_Conf_ReportesDAL
        ''' <summary>
        ''' Handles question (variable) rows; Save and SaveQuestion write through it, and
        ''' GetReportVariables reads through FindBy.
        ''' </summary>
        Private m_ReportQuestionDal As CLS_ReportQuestionDAL
        Public Const SPBaseName As String = "usp_RPT_"
        ''' <summary>
        ''' Module key under which the published XLS file of a report is stored as an attachment;
        ''' GetPublishedXLSFile and PublishXLS both look it up by this key plus the report id.
        ''' </summary>
        Public Const XMLPublishModuleName As String = "XLSReport"
        ''' <summary>
        ''' Module key for DxReport attachments, shared by IsDxReport, GetPublishedDxReportFilePath
        ''' and PublishDxReportFile so that reads and writes find the same record.
        ''' </summary>
        Public Const DxReportModuleName As String = "DxReport"
        ''' <summary>
        ''' Carries a backslash at both ends so it can sit between Application.StartupPath and a
        ''' file name, e.g. StartupPath &amp; "\RPT\" &amp; "Ventas" &amp; ".xml".
        ''' </summary>
        Public Const RPTPath As String = "\RPT\"
        ''' <summary>
        ''' When True, Save stores the report and its questions but skips UpdateBaseStoredProcedure;
        ''' it stays False unless a caller changes it.
        ''' </summary>
        Public BasicReport As Boolean = False

        ''' <summary>
        ''' Both DALs are created here, so the null checks in the ConnectionString setter and in
        ''' HasQuestions only matter if a field is later cleared.
        ''' </summary>
        Public Sub New()
            m_ReportDal = New CLS_Conf_ReportesDAL
            m_ReportQuestionDal = New CLS_ReportQuestionDAL

        End Sub

        ''' <summary>
        ''' Define la cadena de conexión que se usará en este BAL
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                ' The getter reads only the report DAL, on the assumption that the setter keeps
                ' both DALs holding the same value.
                Return m_ReportDal.ConnectionString
            End Get
            Set(ByVal value As String)
                ' The value is pushed into both DALs so that report and question calls hit the
                ' same database; a DAL that is Nothing is skipped.
                If Not m_ReportDal Is Nothing Then
                    m_ReportDal.ConnectionString = value
                End If

                If Not m_ReportQuestionDal Is Nothing Then
                    m_ReportQuestionDal.ConnectionString = value
                End If

            End Set
        End Property
        Public Function GetReport(ByVal ReportId As Integer) As CLS_ReportInfo
            Return m_ReportDal.GetReport(ReportId)

        End Function
        Public Function GetReport(ByVal ReportName As String) As CLS_ReportInfo
            Return m_ReportDal.GetReport(ReportName)
        End Function

        ''' <summary>
        ''' Filters questions by whatever fields are set on Variable; the overload below fills only
        ''' ReportId to get every question of one report.
        ''' </summary>
        Public Function GetReportVariables(ByVal Variable As CLS_ReportQuestionInfo) As List(Of CLS_ReportQuestionInfo)
            Return FindBy(Variable)
        End Function

        Public Function GetReportVariables(ByVal ReportId As Integer) As List(Of CLS_ReportQuestionInfo)
            Return FindBy(New CLS_ReportQuestionInfo With {.ReportId = ReportId})
        End Function
        ''' <summary>
        ''' Treats a report as Crystal when an attachment with a non-empty FileName exists under the
        ''' "dbconf_reportes" key; no file is downloaded here.
        ''' </summary>
        Public Function IsCrystalReport(ByVal ReportId As Integer) As Boolean
            Dim ret As Boolean
            Dim _fileAttachDal As New CLS_FileAttach
            ' No ConnectionString is given to this CLS_FileAttach, unlike in GetRPTFilePath; the
            ' third argument is False here and True where the file is then downloaded.
            Dim _fileAttachInfo As CLS_FileAttachInfo = _fileAttachDal.GetFileAttach("dbconf_reportes", ReportId, False)

            If Not _fileAttachInfo Is Nothing AndAlso Not String.IsNullOrEmpty(_fileAttachInfo.FileName) Then
                ret = True
            Else
            End If

            Return ret
        End Function
        ''' <summary>
        ''' Same test as IsCrystalReport, but under the DxReport module key.
        ''' </summary>
        Public Function IsDxReport(ByVal ReportId As Integer) As Boolean
            Dim ret As Boolean
            Dim _fileAttachDal As New CLS_FileAttach
            Dim _fileAttachInfo As CLS_FileAttachInfo = _fileAttachDal.GetFileAttach(DxReportModuleName, ReportId, False)

            If Not _fileAttachInfo Is Nothing AndAlso Not String.IsNullOrEmpty(_fileAttachInfo.FileName) Then
                ret = True
            Else
            End If

            Return ret
        End Function
        ''' <summary>
        ''' Returns the path produced by DownloadFileData, or an empty string when the attachment
        ''' has no file name.
        ''' </summary>
        Public Function GetPublishedDxReportFilePath(ByVal ReportId As Integer, ByVal FilePath As String) As String
            Dim ret As String = ""
            Dim _fileAttachDal As New CLS_FileAttach With {.ConnectionString = ConnectionString}
            Dim _fileAttachInfo As CLS_FileAttachInfo = _fileAttachDal.GetFileAttach(DxReportModuleName, ReportId, True)

            If Not String.IsNullOrEmpty(_fileAttachInfo.FileName) Then
                ' The target folder is created first so the download has somewhere to write.
                If Not System.IO.Directory.Exists(FilePath) Then
                    System.IO.Directory.CreateDirectory(FilePath)
                End If
                ret = _fileAttachDal.DownloadFileData(_fileAttachInfo, FilePath)
            Else
            End If

            Return ret
        End Function
        ''' <summary>
        ''' Fetches the RPT attached to a report under the "dbconf_reportes" key and downloads it; a
        ''' blank Path throws before any lookup, and a missing file name returns an empty string.
        ''' </summary>
        Public Function GetRPTFilePath(ByVal Path As String, ByVal ReportId As Integer) As String
            Dim ret As String
            Dim coreFolder As String = ""

            ret = ""
            If Not Path Is Nothing AndAlso Not Path.Trim = "" Then
                Dim _fileAttachDal As New CLS_FileAttach With {.ConnectionString = ConnectionString}
                Dim _fileAttachInfo As CLS_FileAttachInfo = _fileAttachDal.GetFileAttach("dbconf_reportes", ReportId, True)


                If Not String.IsNullOrEmpty(_fileAttachInfo.FileName) Then

                    ' The download folder comes from calling mod_path_ on Path, appending "RPT",
                    ' and calling mod_path_ again on the result; the other GetRPTFilePath overload
                    ' builds it the same way.
                    coreFolder = mod_path_(mod_path_(Path) & "RPT")
                    ret = _fileAttachDal.DownloadFileData(_fileAttachInfo, coreFolder)

                Else
                    ' No se pudo descargar o no existe el archivo en la ficha del integrante.
                End If

            Else
                Throw New Exception("GetRPTFilePath: No recibí correctamente los parámetros.")
            End If


            Return ret
        End Function
        ''' <summary>
        ''' Obtiene la ruta del archivo a partir del file attach
        ''' </summary>
        ''' <param name="FileAttachId">file attach id</param>
        ''' <param name="Path">Carpeta de trabajo, es donde se creará el archivo</param>
        Public Function GetRPTFilePath(ByVal FileAttachId As Integer, ByVal Path As String) As String
            ' Same flow as the overload above, except that the attachment is looked up by its own
            ' FileAttachId rather than by module key and report id.
            Dim ret As String
            Dim coreFolder As String = ""

            ret = ""
            If Not Path Is Nothing AndAlso Not Path.Trim = "" Then
                Dim _fileAttachDal As New CLS_FileAttach With {.ConnectionString = ConnectionString}
                Dim _fileAttachInfo As CLS_FileAttachInfo = _fileAttachDal.GetFileAttach(FileAttachId, True)


                If Not String.IsNullOrEmpty(_fileAttachInfo.FileName) Then

                    coreFolder = mod_path_(mod_path_(Path) & "RPT")
                    ret = _fileAttachDal.DownloadFileData(_fileAttachInfo, coreFolder)

                Else
                    ' No se pudo descargar o no existe el archivo en la ficha del integrante.
                End If

            Else
                Throw New Exception("GetRPTFilePath: No recibí correctamente los parámetros.")
            End If


            Return ret
        End Function
        ''' <summary>
        ''' Inserts when ReportInfo.Id is 0 or less and updates otherwise; returns the report id in
        ''' both cases, and returns 0, the Integer default, when ReportInfo is Nothing because no
        ''' Return runs.
        ''' </summary>
        Public Function Save(ByVal ReportInfo As CLS_ReportInfo, ByVal ReportQuestionInfo As List(Of CLS_ReportQuestionInfo)) As Integer
            Dim ret As Integer

            If ReportInfo Is Nothing = False Then
                If Not ReportInfo.Id > 0 Then
                    ' The new id from Insert is written back onto ReportInfo and onto every
                    ' question so the caller holds the saved keys; on this path questions are
                    ' inserted directly, with no null check and no validation.
                    ret = m_ReportDal.Insert(ReportInfo)
                    ReportInfo.Id = ret
                    If Not ReportQuestionInfo Is Nothing Then
                        For Each question As CLS_ReportQuestionInfo In ReportQuestionInfo
                            question.ReportId = ret
                            m_ReportQuestionDal.Insert(question)
                        Next
                    End If
                Else
                    ' Every question is validated before anything is written, so a question with
                    ' ReportId 0 or an empty FilterName throws before the report is updated or its
                    ' old questions are cleared.
                    If Not ReportQuestionInfo Is Nothing Then
                        For Each question As CLS_ReportQuestionInfo In ReportQuestionInfo
                            If Not question Is Nothing Then
                                question.ReportId = ReportInfo.Id
                                ActualConfigurationIsValid(question)
                            End If
                        Next
                    End If
                    m_ReportDal.Update(ReportInfo)
                    ret = ReportInfo.Id
                    ' Questions are replaced rather than merged: all existing ones are cleared,
                    ' then each one passed in is inserted again through SaveQuestion, which also
                    ' resets its Id to 0.
                    m_ReportDal.ClearQuestions(ReportInfo)

                    If Not ReportQuestionInfo Is Nothing Then
                        For Each question As CLS_ReportQuestionInfo In ReportQuestionInfo
                            question.ReportId = ReportInfo.Id
                            SaveQuestion(question)
                        Next

                    End If

                End If

                ' Runs after both the insert and the update paths, so the stored procedure is
                ' refreshed from the report as it was just saved.
                If BasicReport = False Then
                    m_ReportDal.UpdateBaseStoredProcedure(ReportInfo)

                End If

                Return ret
            Else

            End If

        End Function

        ''' <summary>
        ''' The copy goes through Save, so it also gets its questions inserted and its base stored
        ''' procedure updated unless BasicReport is True.
        ''' </summary>
        Public Function CopyReport(ByVal ReportInfo As CLS_ReportInfo, ByVal ReportQuestions As List(Of CLS_ReportQuestionInfo), ByVal NewReportName As String) As Integer
            ' Se creará el nuevo reporte, en base a este
            Dim _newReport As CLS_ReportInfo
            ' Copies the property values into a new object; the lines that follow then detach it
            ' from the source report.
            _newReport = PROCNASA.BusinessLayer.CLS_Reflection.CopyPropertyValues(ReportInfo)
            _newReport.Name = NewReportName
            ' Setting Id to 0 sends Save down its insert path, and clearing StoredProcedure keeps
            ' the copy from carrying the source report's procedure name.
            _newReport.Id = 0
            _newReport.StoredProcedure = ""

            ' The caller's question objects are changed in place: after this loop they no longer
            ' point at the source report, and Save then gives them the new report's id.
            For Each q As CLS_ReportQuestionInfo In ReportQuestions
                q.ReportId = 0
                q.Id = 0
            Next

            Return Save(_newReport, ReportQuestions)

        End Function
        ''' <summary>
        ''' Crea una reporteria (esta reporteria debe ser sin preguntas) a partir de una reporteria existente.
        ''' </summary>
        Public Function CopyReport(ByVal ReportId As Integer, ByVal NewReportName As String) As Integer
            ' A missing report, or one with Id 0 or less, throws instead of creating an empty
            ' copy.
            Dim _report As CLS_ReportInfo = GetReport(ReportId)
            If Not _report Is Nothing AndAlso _report.Id > 0 Then
                Dim reportQuestions As List(Of CLS_ReportQuestionInfo) = GetReportVariables(ReportId)
                Return CopyReport(_report, reportQuestions, NewReportName)
            Else
                Throw New Exception("El reporte especificado no existe.")
            End If

        End Function
        Public Function Delete(ByVal ReportId As Integer) As Integer

            Return m_ReportDal.Delete(ReportId)

        End Function
        Public Function DeleteLogic(ByVal ReportId As Integer) As Integer

            Return m_ReportDal.DeleteLogic(ReportId)

        End Function
        ''' <summary>
        ''' Returns False when the report DAL is Nothing; otherwise the DAL decides.
        ''' </summary>
        Public Function HasQuestions(ByVal Id As Integer) As Boolean
            Dim ret As Boolean

            If Not m_ReportDal Is Nothing Then
                ret = m_ReportDal.HasQuestion(Id)
            Else
                ' Por el momento no hay captura de preguntas
            End If

            Return ret
        End Function
        ''' <summary>
        ''' Runs the procedure named in ReportInfo.StoredProcedure, with the Hashtable supplying the
        ''' parameter values, against this BAL's ConnectionString.
        ''' </summary>
        Public Function GetReportTableFromStoredProcedure(ByVal ReportInfo As CLS_ReportInfo, ByVal ParameterAnswers As Hashtable) As DataTable
            Return SqlHelper.GetTableFromStoredProcedure(ReportInfo.StoredProcedure, ParameterAnswers, ConnectionString, 600)
        End Function
        ''' <summary>
        ''' Any failure, whether building the batch or running it, is swallowed and returns Nothing,
        ''' so callers must check for Nothing instead of catching.
        ''' </summary>
        Public Function GetReportTableFromSQLStatement(ByVal SQLStatement As String) As DataTable

            Try
                Dim _sqlStatement As String
                ' The current user's initials are put into a SQL variable declared at the head of
                ' the batch, so report SQL can refer to @Iniciales.
                Dim _iniciales As String = CStr([GLOBAL].gUsuario.Iniciales)
                If _iniciales IsNot Nothing Then
                    ' Single quotes are doubled so the initials stay inside the quoted literal,
                    ' e.g. a'b becomes 'a''b'.
                    _iniciales = _iniciales.Replace("'", "''")
                End If
                ' The declaration and a line break come before the caller's SQL, so the whole text
                ' runs as one batch and @Iniciales is in scope for it.
                _sqlStatement = String.Format("DECLARE @Iniciales NVARCHAR(50) = '{0}'{1}", _iniciales, vbCrLf)
                _sqlStatement &= SQLStatement

                Return SqlHelper.ExecuteDatatable(_sqlStatement, ConnectionString)
            Catch ex As Exception
                Return Nothing
            End Try


        End Function

        Public Function GetReportTable(ByVal SelectStatement As String, ByVal ParameterAnswers As Hashtable) As DataTable
            Return SqlHelper.ExecuteDatatable(SelectStatement, ParameterAnswers, ConnectionString, 600)
        End Function
        ''' <summary>
        ''' Builds the SQL text with each parameter name replaced by its quoted value; it runs
        ''' nothing, and with no parameters the statement is returned unchanged.
        ''' </summary>
        Public Function GetReportSQLStatement(ByVal SelectStatement As String, ByVal ParameterAnswers As Hashtable) As String
            If Not ParameterAnswers Is Nothing AndAlso ParameterAnswers.Keys.Count > 0 Then
                Dim literals As New Dictionary(Of String, String)
                For Each param As String In ParameterAnswers.Keys
                    Dim val As String = ""
                    ' A Nothing value gives an empty string, so that parameter becomes ''.
                    If Not ParameterAnswers(param) Is Nothing Then
                        val = ParameterAnswers(param)
                        ' Date values are written as MM/dd/yyyy text; any other value keeps its
                        ' string form.
                        If IsDate(ParameterAnswers(param)) Then
                            val = Format(ParameterAnswers(param), "MM/dd/yyyy")
                        End If
                    End If
                    If val IsNot Nothing Then
                        ' Doubling quotes keeps a value such as a'b inside its literal as 'a''b'.
                        val = val.Replace("'", "''")
                    End If
                    ' Names are trimmed and upper-cased; blank names are skipped, and when two
                    ' keys reduce to the same name only the first one seen is used.
                    Dim name As String = param.Trim.ToUpper
                    If name.Length > 0 AndAlso Not literals.ContainsKey(name) Then
                        literals.Add(name, String.Format("'{0}'", val))
                    End If
                Next

                If literals.Count > 0 Then
                    Dim names As New List(Of String)(literals.Keys)
                    ' Longest names go first so the alternation pattern prefers them: with @ID and
                    ' @IDX the pattern is @IDX|@ID, so @IDX is replaced whole and not turned into
                    ' the @ID value followed by X.
                    names.Sort(Function(a As String, b As String) b.Length.CompareTo(a.Length))
                    Dim escaped As New List(Of String)
                    For Each name As String In names
                        escaped.Add(Regex.Escape(name))
                    Next
                    ' Every match is replaced in one pass, so text placed by one replacement is
                    ' never scanned again; since matching is case-sensitive, only upper-case names
                    ' in the statement match, and the lookup by m.Value then always finds its key.
                    SelectStatement = Regex.Replace(SelectStatement, String.Join("|", escaped.ToArray()), Function(m As Match) literals(m.Value))
                End If
            Else

            End If

            Return SelectStatement
        End Function
        Public Function GetSimpleHelpTable() As DataTable
            Return m_ReportDal.GetSimpleHelpTable()
        End Function
        Public Function CreateStoredProcedure(ByVal ReportName As String, ByVal ReportQuery As String) As String
            Return m_ReportDal.CreateStoredProcedure(ReportName, ReportQuery)
        End Function

        ''' <summary>
        ''' Report-side FindBy; the overload taking CLS_ReportQuestionInfo searches questions
        ''' instead.
        ''' </summary>
        Public Function FindBy(ByVal ReportInfo As CLS_ReportInfo) As List(Of CLS_ReportInfo)
            Return m_ReportDal.FindBy(ReportInfo)
        End Function
        Public Function SimpleHelp_findBy(ByVal ReportInfo As CLS_ReportInfo) As CLS_ReportInfo()
            Return m_ReportDal.SimpleHelp_findBy(ReportInfo)
        End Function
        ''' <summary>
        ''' Throws ArgumentException when the report has no SQLStatement or Filename is empty;
        ''' otherwise runs the query and hands the table to the overload below.
        ''' </summary>
        Public Function CreateXMLFileData(ByVal ReportInfo As CLS_ReportInfo, ByVal Filename As String) As DataSet
            If Not String.IsNullOrEmpty(ReportInfo.SQLStatement) AndAlso Not String.IsNullOrEmpty(Filename) Then
                Dim _dt As DataTable
                Dim _numReg As Integer
                Dim _numFichas As Integer

                ' This query uses the system connection string from [GLOBAL].CONFIG, not this
                ' BAL's ConnectionString; _numReg and _numFichas are only passed along to the
                ' call.
                _dt = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(ReportInfo.SQLStatement, [GLOBAL].CONFIG.SystemConnectionString, _numReg, _numFichas)
                Return CreateXMLFileData(_dt, Filename)
            Else
                Throw New ArgumentException("Los parámetros no se recibieron correctamente.")
            End If
        End Function
        ''' <summary>
        ''' Wraps the table in a DataSet named ReportData, writes it as XML to
        ''' StartupPath\RPT\&lt;Filename&gt;.xml and returns the DataSet.
        ''' </summary>
        Public Function CreateXMLFileData(ByVal dt As DataTable, ByVal Filename As String) As DataSet
            If Not dt Is Nothing AndAlso Not String.IsNullOrEmpty(Filename) Then
                Dim _ds As New DataSet("ReportData")
                ' DataSet.Tables.Add throws if the table already belongs to another DataSet, so
                ' pass a table that is not attached to one.
                _ds.Tables.Add(dt)
                Dim fullFilename As String = Application.StartupPath & RPTPath & Filename & ".xml"
                ' The RPT folder under the startup path is created when missing, so that WriteXml
                ' does not fail on a missing directory.
                If Not System.IO.Directory.Exists(Application.StartupPath & RPTPath) Then
                    System.IO.Directory.CreateDirectory(Application.StartupPath & RPTPath)
                End If
                _ds.WriteXml(fullFilename)

                Return _ds
            Else
                Throw New ArgumentException("Los parámetros no se recibieron correctamente.")
            End If
        End Function

        ''' <summary>
        ''' Obtiene el nombre del archivo XLS adjunto a la reporteria
        ''' </summary>
        ''' <param name="ReportId">Id de la reporteria</param>
        ''' <returns>Nombre del archivo</returns>
        ''' <remarks>Si se recibe cadena vacía es que no hay archivo adjunto</remarks>
        Public Function GetPublishedXLSFile(ByVal ReportId As Integer) As String
            ' Returns the attachment's FileName, or an empty string when no XLS attachment is
            ' stored for the report.
            Dim ret As String = ""
            Dim _fileAttachDal As New CLS_FileAttach
            Dim _fileAttachInfo As CLS_FileAttachInfo = _fileAttachDal.GetFileAttach(XMLPublishModuleName, ReportId, False)

            If Not _fileAttachInfo Is Nothing Then
                ret = _fileAttachInfo.FileName
            Else
            End If

            Return ret
        End Function

        ''' <summary>
        ''' Publica el reporte para abrirse directamente en Excel
        ''' </summary>
        ''' <param name="ReportId">Id del reporte que se va a publicar</param>
        ''' <param name="FullFileName">Ruta del archivo de excel</param>
        ''' <returns>True = OK, False = ERROR</returns>
        Public Function PublishXLS(ByVal ReportId As Integer, ByVal FullFileName As String) As Boolean
            ' Throws when ReportId is 0 or less or the file name is empty; otherwise it always
            ' returns True, and failures inside UploadFileData surface as exceptions.
            If ReportId > 0 AndAlso Not String.IsNullOrEmpty(FullFileName) Then
                Dim _fileAttachDal As New CLS_FileAttach
                Dim _fileAttachInfo As CLS_FileAttachInfo
                _fileAttachInfo = _fileAttachDal.GetFileAttach(XMLPublishModuleName, ReportId, False)

                ' When the report has no attachment yet, a new record keyed by module name and
                ' report id is built, so repeat publishing goes to the record found by
                ' GetFileAttach.
                If _fileAttachInfo Is Nothing Then
                    _fileAttachInfo = New CLS_FileAttachInfo With {.ProgramSec = XMLPublishModuleName, .IdSec = ReportId}
                Else

                End If

                _fileAttachDal.UploadFileData(_fileAttachInfo, FullFileName)

                Return True
            Else
                Throw New Exception("PublishXLS: No recibí los parámetros completos.")
            End If

        End Function
        ''' <summary>
        ''' Same upload flow as PublishXLS, but under the DxReport module key.
        ''' </summary>
        Public Function PublishDxReportFile(ByVal ReportId As Integer, ByVal FullFileName As String) As Boolean
            If ReportId > 0 AndAlso Not String.IsNullOrEmpty(FullFileName) Then
                Dim _fileAttachDal As New CLS_FileAttach
                Dim _fileAttachInfo As CLS_FileAttachInfo
                _fileAttachInfo = _fileAttachDal.GetFileAttach(DxReportModuleName, ReportId, False)

                If _fileAttachInfo Is Nothing Then
                    _fileAttachInfo = New CLS_FileAttachInfo With {.ProgramSec = DxReportModuleName, .IdSec = ReportId}
                Else

                End If

                _fileAttachDal.UploadFileData(_fileAttachInfo, FullFileName)

                Return True
            Else
                Throw New Exception("PublishXLS: No recibí los parámetros completos.")
            End If

        End Function
        Public Function GetId(ByVal ReportName As String) As Integer
            Return m_ReportDal.GetId(ReportName)
        End Function
        ''' <summary>
        ''' Returns an empty string when no report has the given id.
        ''' </summary>
        Public Function GetReportName(ByVal ReportId As Integer) As String
            Dim ret As String = ""
            Dim _report As CLS_ReportInfo = m_ReportDal.GetReport(ReportId)
            If Not _report Is Nothing Then
                ret = _report.Name
            Else

            End If

            Return ret

        End Function

        ''' <summary>
        ''' Carga las tablas relacionadas a una que se proporcione en el DataSet
        ''' </summary>
        Public Function LoadRelationships(ByVal dsTabEst As DataSet, ByVal dtTabEstNum As DataTable, ByVal dtTabEstDat As DataTable, ByVal dtTabEstCve As DataTable) As DataSet
            ' Passes the DataSet and the three tables straight to the report DAL and returns the
            ' DataSet it gives back.
            Return m_ReportDal.LoadRelationships(dsTabEst, dtTabEstNum, dtTabEstDat, dtTabEstCve)
        End Function

        ''' <summary>
        ''' Carga un archivo rpt
        ''' </summary>
        ''' <param name="FilePath">Ruta completa del archivo RPT</param>
        ''' <param name="ReportParameters">Colección que contiene los parámetros del reporte</param>
        ''' <returns>ReportDocument. Si se recibe Nothing especifica que no pudo cargar el reporte.</returns>
        Public Shared Function LoadRPT(ByVal FilePath As String, ByVal ReportParameters As Hashtable) As ReportDocument
            ' Shared, so it needs no BAL instance and uses the [GLOBAL].CONFIG values for the
            ' connection; a blank path or any failure shows a message box and returns Nothing
            ' instead of throwing.
            Dim ret As ReportDocument = Nothing
            Dim _reporte As ReportDocument = Nothing
            Try
                If Not FilePath Is Nothing AndAlso Not FilePath.Trim = "" Then
                    _reporte = New ReportDocument
                    ' OpenReportByTempCopy makes the report engine work on a temporary copy of the
                    ' file.
                    _reporte.Load(FilePath, OpenReportMethod.OpenReportByTempCopy)


                    Dim _con As New ConnectionInfo
                    With _con
                        .ServerName = [GLOBAL].CONFIG.Server
                        .DatabaseName = [GLOBAL].CONFIG.DbSystem
                        .UserID = [GLOBAL].CONFIG.Username
                        .Password = [GLOBAL].CONFIG.Password
                        ' Uses Windows authentication only when no user name is configured;
                        ' otherwise it uses the configured user and password.
                        .IntegratedSecurity = String.IsNullOrEmpty([GLOBAL].CONFIG.Username)
                    End With
                    Dim _db As Database = _reporte.Database
                    Dim _dbTables As Tables = _db.Tables

                    For Each _dbTable As Table In _dbTables
                        Dim _tableLogOnInfo As TableLogOnInfo
                        _tableLogOnInfo = _dbTable.LogOnInfo
                        _tableLogOnInfo.ConnectionInfo = _con
                        _dbTable.ApplyLogOnInfo(_tableLogOnInfo)
                        ' Each table is pointed at the configured database by keeping only the
                        ' text after the last dot, e.g. OldDb.dbo.Clientes with database Sys
                        ' becomes Sys.dbo.Clientes; a name with no dot is kept whole, since
                        ' LastIndexOf gives -1 and Substring starts at 0.
                        _dbTable.Location = String.Format("{0}.dbo.{1}", _con.DatabaseName, _dbTable.Location.Substring(_dbTable.Location.LastIndexOf(".") + 1))
                        ' The server name is set again on the table's logon after the Location
                        ' change.
                        _dbTable.LogOnInfo.ConnectionInfo.ServerName = _con.ServerName
                    Next

                    ' Subreport tables get the same logon and location rewrite; tables left
                    ' unchanged there would still point at their old database.
                    If _reporte.Subreports.Count > 0 Then
                        For index As Integer = 0 To _reporte.Subreports.Count - 1
                            For Each _dbTable As Table In _reporte.Subreports(index).Database.Tables

                                Dim _sublrTableLogOnInfo As TableLogOnInfo
                                _sublrTableLogOnInfo = _dbTable.LogOnInfo
                                _sublrTableLogOnInfo.ConnectionInfo = _con
                                _dbTable.ApplyLogOnInfo(_sublrTableLogOnInfo)
                                _dbTable.Location = String.Format("{0}.dbo.{1}", _con.DatabaseName, _dbTable.Location.Substring(_dbTable.Location.LastIndexOf(".") + 1))
                                _dbTable.LogOnInfo.ConnectionInfo.ServerName = _con.ServerName

                            Next
                        Next
                    Else

                    End If

                    ' Parameters are set by name from the Hashtable keys, after the tables are
                    ' re-pointed.
                    If Not ReportParameters Is Nothing AndAlso ReportParameters.Count > 0 Then
                        For Each key As Object In ReportParameters.Keys
                            _reporte.SetParameterValue(key, ReportParameters(key))
                        Next

                    Else

                    End If


                    ret = _reporte
                Else
                    MessageBox.Show("LoadRPT: No recibí los parámetros completos.")
                End If

            Catch ex As Exception
                ' A report that failed partway is closed and disposed so it is not left open, and
                ' the method then returns Nothing.
                If _reporte IsNot Nothing Then
                    _reporte.Close()
                    _reporte.Dispose()
                End If
                MessageBox.Show(String.Format("ModFunciones.LoadRPT: {0}{1}{2}", ex.Message, vbCrLf, ex.StackTrace))
            End Try
            Return ret
        End Function

        ''' <summary>
        ''' Carga un archivo rpt
        ''' </summary>
        ''' <param name="FilePath">Ruta completa del archivo RPT</param>
        ''' <param name="ReportParameters">Colección que contiene los parámetros del reporte</param>
        ''' <param name="p_connectionString">Cadena de conexión que se usará para la vinculación de tablas del reporte.</param>
        ''' <returns>ReportDocument. Si se recibe Nothing especifica que no pudo cargar el reporte.</returns>
        Public Shared Function LoadRPT(ByVal FilePath As String, ByVal ReportParameters As Hashtable, ByVal p_connectionString As String) As ReportDocument
            ' Same as the overload above, except that a non-empty p_connectionString supplies the
            ' server, user, password and database in place of the global configuration.
            Dim ret As ReportDocument = Nothing
            Dim _reporte As ReportDocument = Nothing
            Try
                If Not FilePath Is Nothing AndAlso Not FilePath.Trim = "" Then
                    _reporte = New ReportDocument
                    _reporte.Load(FilePath, OpenReportMethod.OpenReportByTempCopy)


                    Dim _con As New ConnectionInfo
                    Dim server_ As String = ""
                    Dim database_ As String = ""
                    Dim userName_ As String = ""
                    Dim password_ As String = ""
                    ' Stays False on the connection-string branch, so parsed credentials always
                    ' use SQL authentication; only the global-configuration branch can turn it on.
                    Dim integrateSecurity As Boolean
                    '---------------------------------------------------------------
                    ' Decido si uso la cadena de conexion que ya estaba programada
                    ' o uso la cadena de conexión que pase por parametro
                    '---------------------------------------------------------------
                    If p_connectionString.ToString.Trim = "" Then
                        '---------------------------------------------------------------
                        server_ = [GLOBAL].CONFIG.Server
                        database_ = [GLOBAL].CONFIG.DbSystem
                        userName_ = [GLOBAL].CONFIG.Username
                        password_ = [GLOBAL].CONFIG.Password
                        integrateSecurity = String.IsNullOrEmpty([GLOBAL].CONFIG.Username)
                        '---------------------------------------------------------------
                    Else
                        ' Agrego codigo de crystal report
                        '---------------------------------------------------------------
                        Dim t_array() = p_connectionString.Split(";")
                        ' Parsing goes by position, not by key: segment 0 is the server, 1 the
                        ' user, 2 the password and 3 the database, and any later segment is
                        ' ignored, so the string must list them in that order.
                        For i As Integer = 0 To t_array.Length - 1
                            Dim t_dato As String = t_array(i).ToString.Trim
                            Select Case i
                                Case 0
                                    ' definir servidor / server
                                    t_dato = Mid(t_dato, 8) ' quitar palabra servidor / server
                                    server_ = t_dato.ToString.Trim
                                Case 1
                                    ' definir userName / userId
                                    t_dato = Mid(t_dato, 5) ' quitar palabra userName / userId 
                                    userName_ = t_dato.ToString.Trim
                                Case 2
                                    ' definir password
                                    t_dato = Mid(t_dato, 5) ' quitar palabra password
                                    password_ = t_dato.ToString.Trim
                                Case 3
                                    ' definir base de datos
                                    t_dato = Mid(t_dato, 10) ' quitar palabra base de datos
                                    database_ = t_dato.ToString.Trim
                            End Select
                        Next
                        '---------------------------------------------------------------
                    End If
                    '---------------------------------------------------------------
                    With _con
                        .ServerName = server_
                        .DatabaseName = database_
                        .UserID = userName_
                        .Password = password_
                        .IntegratedSecurity = integrateSecurity
                    End With
                    '---------------------------------------------------------------
                    Dim _db As Database = _reporte.Database
                    Dim _dbTables As Tables = _db.Tables

                    For Each _dbTable As Table In _dbTables
                        Dim _tableLogOnInfo As TableLogOnInfo
                        _tableLogOnInfo = _dbTable.LogOnInfo
                        _tableLogOnInfo.ConnectionInfo = _con
                        _dbTable.ApplyLogOnInfo(_tableLogOnInfo)
                        _dbTable.Location = String.Format("{0}.dbo.{1}", _con.DatabaseName, _dbTable.Location.Substring(_dbTable.Location.LastIndexOf(".") + 1))
                        _dbTable.LogOnInfo.ConnectionInfo.ServerName = _con.ServerName
                    Next

                    If _reporte.Subreports.Count > 0 Then
                        For index As Integer = 0 To _reporte.Subreports.Count - 1
                            For Each _dbTable As Table In _reporte.Subreports(index).Database.Tables

                                Dim _sublrTableLogOnInfo As TableLogOnInfo
                                _sublrTableLogOnInfo = _dbTable.LogOnInfo
                                _sublrTableLogOnInfo.ConnectionInfo = _con
                                _dbTable.ApplyLogOnInfo(_sublrTableLogOnInfo)
                                _dbTable.Location = String.Format("{0}.dbo.{1}", _con.DatabaseName, _dbTable.Location.Substring(_dbTable.Location.LastIndexOf(".") + 1))
                                _dbTable.LogOnInfo.ConnectionInfo.ServerName = _con.ServerName

                            Next
                        Next
                    Else

                    End If

                    ' A Nothing p_connectionString fails at its ToString call inside the Try, so
                    ' it ends in the catch path below and returns Nothing.
                    If Not ReportParameters Is Nothing AndAlso ReportParameters.Count > 0 Then
                        For Each key As Object In ReportParameters.Keys
                            Dim param As Object = ReportParameters(key)
                            _reporte.SetParameterValue(key, param)
                        Next

                    Else

                    End If


                    ret = _reporte
                Else
                    MessageBox.Show("LoadRPT: No recibí los parámetros completos.")
                End If

            Catch ex As Exception
                If _reporte IsNot Nothing Then
                    _reporte.Close()
                    _reporte.Dispose()
                End If
                MessageBox.Show(String.Format("ModFunciones.LoadRPT: {0}{1}{2}", ex.Message, vbCrLf, ex.StackTrace))
            End Try
            Return ret
        End Function


        ' Preguntas
        Public Function GetVariable(ByVal Id As Integer) As CLS_ReportQuestionInfo
            Return m_ReportQuestionDal.GetVariable(Id)
        End Function
        ''' <summary>
        ''' Always inserts a new row because Id is reset to 0; returns the new id, or 0 when the
        ''' question is Nothing.
        ''' </summary>
        Public Function SaveQuestion(ByVal ReportQuestionInfo As CLS_ReportQuestionInfo) As Integer
            If Not ReportQuestionInfo Is Nothing Then
                ' Validation throws rather than returning False, so the empty Else branch here
                ' never runs.
                If ActualConfigurationIsValid(ReportQuestionInfo) Then
                    Dim ret As Integer
                    With ReportQuestionInfo
                        .Id = 0

                        ret = m_ReportQuestionDal.Insert(ReportQuestionInfo)
                    End With

                    Return ret
                Else

                End If

            Else

            End If
        End Function

        Public Function DeleteQuestions(ByVal QuestionId As Integer) As Integer
            Return m_ReportQuestionDal.Delete(QuestionId)
        End Function

        ''' <summary>
        ''' Requires a non-zero ReportId and a non-empty FilterName and throws on either failure;
        ''' when it returns, it returns True.
        ''' </summary>
        Private Function ActualConfigurationIsValid(ByVal ReportQuestionInfo As CLS_ReportQuestionInfo) As Boolean

            If ReportQuestionInfo.ReportId = 0 Then
                Throw New Exception("No recibí el id del reporte al cual pertenece esta variable.")
            End If

            If String.IsNullOrEmpty(ReportQuestionInfo.FilterName) Then
                Throw New Exception("El nombre de la variable es inválido.")
            End If

            Return True

        End Function
        ''' <summary>
        ''' Returns questions that match the fields set on Variable; GetReportVariables passes one
        ''' with only ReportId filled.
        ''' </summary>
        Public Function FindBy(ByVal Variable As CLS_ReportQuestionInfo) As List(Of CLS_ReportQuestionInfo)
            Return m_ReportQuestionDal.FindBy(Variable)
        End Function

        Public Function GetSimpleHelpQuestionTable() As DataTable
            Return m_ReportQuestionDal.GetSimpleHelpQuestionTable()
        End Function

        ''' <summary>
        ''' Removes the attachment data for the report through the report DAL and returns the DAL's
        ''' result.
        ''' </summary>
        Public Function CleanReportFileAttach(ByVal IdReport As Integer) As Integer
            Return m_ReportDal.CleanReportFileAttach(IdReport)
        End Function

    End Class

End Namespace
