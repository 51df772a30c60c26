' Shows a report in a DevExpress grid with a ribbon of export and print actions. The report's
' questions are loaded into a filter bar. When no questions remain open, the report's stored
' procedure or SQL statement runs with the answers, the result table is bound to the grid, and sum
' totals are added for numeric columns. Control enters through LoadData, which calls the load
' routine and then LoadReport. If questions are still open, the filter bar's search button later
' drives LoadReportData and LoadNumericalTotals; LoadReportData(Hashtable) bypasses the filter bar
' entirely. ReportConfiguration must be set before any load. The shared flag bEnableEvents keeps
' the long-running handlers from overlapping.
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports DevExpress.XtraGrid.Views.Grid
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Controls
Imports DevExpress.XtraEditors.Repository

Namespace eBOOK.Controls

    ''' <summary>
    ''' Holds the report definition, the answers gathered for its questions and a business-layer
    ''' object that is recreated with the system connection string before data is fetched.
    ''' </summary>
    Public Class CTRL_ReportViewer

        ' Bussines Objects - BO
        Dim ReportBAL As CLS_ReportBAL
        ''' <summary>
        ''' Answers passed as parameter values to the business layer. They are replaced by
        ''' LoadReportData(Hashtable), by the filter bar's search click, and by LoadReport when
        ''' every question is already answered.
        ''' </summary>
        Dim ReportAnswers As Hashtable
        ''' <summary>
        ''' Questions of the current report, fetched again on every LoadReport call; an empty list
        ''' means the report loads without showing the filter bar.
        ''' </summary>
        Dim ReportQuestions As List(Of CLS_ReportQuestionInfo)
        ''' <summary>
        ''' True while idle. Each long-running handler clears it on entry and restores it in
        ''' Finally, so a second click that arrives during a load or export does nothing. If it
        ''' stayed False, all guarded handlers would become inert.
        ''' </summary>
        Dim bEnableEvents As Boolean = True

        ' gobal variables

        Dim SplashScreenManager1 As DevExpress.XtraSplashScreen.SplashScreenManager

        ' Report properties to configure report viewer

        ''' <summary>
        ''' Configuration of the active report
        ''' </summary>
        ''' <remarks></remarks>
        Dim m_ReportConfiguration As CLS_ReportInfo
        ''' <summary>
        ''' Parameter answers
        ''' </summary>
        ''' <remarks></remarks>
        Dim m_ParameterAnwers As ArrayList
        ''' <summary>
        ''' If is custom report, then it will load custom controls inside
        ''' </summary>
        ''' <remarks></remarks>
        Dim m_IsCustomReport As Boolean
        ''' <summary>
        ''' Current session id
        ''' </summary>
        ''' <remarks></remarks>
        Dim m_SessionId As Integer

        ''' <summary>
        ''' sets or gets run-time confguration of the current report
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ReportConfiguration() As CLS_ReportInfo
            Get
                Return m_ReportConfiguration
            End Get
            Set(ByVal value As CLS_ReportInfo)
                m_ReportConfiguration = value
            End Set
        End Property

        ''' <summary>
        ''' Pre-set answers handed to the filter bar in LoadReport so questions can arrive already
        ''' filled; only the third constructor sets them, otherwise they stay Nothing.
        ''' </summary>
        Public Property ParameterAnswers As ArrayList
            Get
                Return m_ParameterAnwers
            End Get
            Set(value As ArrayList)
                m_ParameterAnwers = value
            End Set
        End Property

        ''' <summary>
        ''' When True, LoadReport skips titles, questions and data, so the grid is filled only by
        ''' whatever else loads it.
        ''' </summary>
        Public Property IsCustomReport As Boolean
            Get
                Return m_IsCustomReport
            End Get
            Set(value As Boolean)
                m_IsCustomReport = value
            End Set
        End Property

        ''' <summary>
        ''' Used only when emailing the report.
        ''' </summary>
        Public Property SessionId As Integer
            Get
                Return m_SessionId
            End Get
            Set(value As Integer)
                m_SessionId = value
            End Set
        End Property

        ''' <summary>
        ''' Status-bar caption that SetProgramMessage writes to; it may be left unassigned, and
        ''' SetProgramMessage then writes nothing.
        ''' </summary>
        Public Property ProgramMessageBarStaticItem As BarStaticItem
            Get
                Return _ProgramMessageBarStaticItem
            End Get
            Set(ByVal value As BarStaticItem)
                _ProgramMessageBarStaticItem = value
            End Set
        End Property

        ''' <summary>
        ''' Default constructor to inizialize controls
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' This call is required by the designer.
            InitializeComponent()
            ' Add any initialization after the InitializeComponent() call.
        End Sub

        ''' <summary>
        ''' Loads the current report
        ''' </summary>
        ''' <param name="ReportInfo"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal ReportInfo As CLS_ReportInfo)
            ' This call is required by the designer.
            InitializeComponent()
            ' Add any initialization after the InitializeComponent() call.
            ReportConfiguration = ReportInfo
        End Sub

        ''' <summary>
        ''' Same as the single-argument constructor, plus answers that LoadReport forwards to the
        ''' filter bar.
        ''' </summary>
        Public Sub New(ByVal ReportInfo As CLS_ReportInfo, Parameter_Answers As ArrayList)
            ' This call is required by the designer.
            InitializeComponent()
            ' Add any initialization after the InitializeComponent() call.
            ReportConfiguration = ReportInfo
            ParameterAnswers = Parameter_Answers
        End Sub


        '''<summary>
        ''' Solo sirve para mantener compatibilidad con codigo viejo
        ''' </summary>
        Public Sub LoadData()
            ' llamara al proceso xEBR100015_Load
            xEBR100015_Load(Nothing, Nothing)
        End Sub

        ' agregado para cargar un informe desde otros formularios sin tener que desplegar los filtros
        Public Sub LoadReportData(ByVal ReportAnswers As Hashtable)
            ' Stored in the field because the parameterless LoadReportData reads the answers from
            ' there rather than from the filter bar.
            Me.ReportAnswers = ReportAnswers
            ' LoadReportData uses ReportBAL but never creates it, so this path has to build it
            ' here before the data call.
            ReportBAL = New CLS_ReportBAL
            ReportBAL.ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString
            LoadReportData()
            ' Totals are added on this path, at first load, after a filter search and after a
            ' refresh that reloads the data. It must run after LoadReportData because it reads the
            ' bound table's columns.
            LoadNumericalTotals()
        End Sub


        ''' <summary>
        ''' Has no Handles clause; LoadData calls it with Nothing arguments. It shows the control,
        ''' prepares a wait form, then runs LoadReport and the totals.
        ''' </summary>
        Private Sub xEBR100015_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' Skips the whole load if another guarded operation is still running.
            If bEnableEvents Then
                bEnableEvents = False
                '
                Cursor = Cursors.WaitCursor
                Me.Text = My.Resources.AssemblyName

                ' The find panel is opened up front so the quick search box is available as soon
                ' as data appears.
                ReportGridView.ShowFindPanel()
                Me.Show()
                Try
                    ' Inicializa controles globles para usarlos adelante
                    SplashScreenManager1 = New DevExpress.XtraSplashScreen.SplashScreenManager(ParentForm, GetType(WaitForm1), False, False)
                    ' The status text is cleared again in Finally whatever the outcome.
                    SetProgramMessage("Obteniendo los datos del reporte, espere un momento por favor...")

                    ' muestra las variables a preguntar
                    LoadReport()
                    ' cargar Totales numericos 
                    LoadNumericalTotals()
                Catch err As Exception
                    ' LoadReport and LoadNumericalTotals catch their own errors, so this mainly
                    ' reports failures in the setup above them, such as creating the splash
                    ' manager.
                    MessageBox.Show(String.Format("xEBR100015_Load: {0}", err.Message))
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                    ' The wait form is closed only if it is showing, since closing one that is not
                    ' visible is avoided.
                    If SplashScreenManager1.IsSplashFormVisible Then
                        SplashScreenManager1.CloseWaitForm()
                    End If
                End Try

            End If
        End Sub
        ''' <summary>
        ''' Opens the DevExpress print preview of the grid as currently filtered and sorted.
        ''' </summary>
        Private Sub PrintPreviewBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Try
                    SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")
                    ReportGridControl.ShowPrintPreview()
                Catch err As Exception
                    MessageBox.Show(String.Format("PrintPreviewBarLargeButtonItem_ItemClick: {0}", err.Message))
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End Sub
        ''' <summary>
        ''' Exports the grid through the shared Excel helper and opens the file.
        ''' </summary>
        Private Sub ExportExcelBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Try
                    SetProgramMessage("Exportando a Excel. Espere un momento por favor...")
                    CLS_Excel.ExportAndOpenExcelFile(ReportGridControl)
                    ' Afterwards auto width is turned off and columns are best-fitted, so each
                    ' column shows its full content and the grid scrolls horizontally.
                    ReportGridView.OptionsView.ColumnAutoWidth = False
                    ReportGridView.BestFitColumns()
                Catch err As Exception
                    MessageBox.Show(String.Format("ExportExcelBarLargeButtonItem_ItemClick: {0}", err.Message))
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End Sub
        ''' <summary>
        ''' Opens the formatted workbook attached to this report. The button is enabled only when
        ''' CheckForLinkedXLS found a published file.
        ''' </summary>
        Private Sub FormattedExcelFileBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FormattedExcelBarButtonItem.ItemClick
            If bEnableEvents Then
                Try
                    bEnableEvents = False
                    Cursor = Cursors.WaitCursor
                    ' recuperar el archivo xls asociado para abrir
                    If ReportConfiguration IsNot Nothing Then
                        Dim FileAttachBAL As New CLS_FileAttach
                        ' The attachment is looked up by the "XLSReport" kind and the report Id,
                        ' then downloaded into the report folder.
                        Dim FileAttachInfo As CLS_FileAttachInfo = FileAttachBAL.GetFileAttach("XLSReport", ReportConfiguration.Id, False)
                        Dim FileName As String = FileAttachBAL.DownloadFileData(FileAttachInfo, CLS_Report.ReportPath)
                        ' A Nothing or blank name means nothing was downloaded; the handler then
                        ' ends without a message.
                        If FileName IsNot Nothing AndAlso FileName.Trim <> "" Then
                            Try
                                ' Has its own Try so that a failure to open Excel shows the bare
                                ' message without the handler-name prefix.
                                PROCNASA.BusinessLayer.CLS_Excel.OpenExcelFile(FileName)
                            Catch ex As Exception
                                ' no abrir para no afectar
                                MessageBox.Show(ex.Message)
                            End Try
                        End If


                    End If

                Catch err As Exception
                    MessageBox.Show(String.Format("FormattedExcelFileBarLargeButtonItem_ItemClick: {0}", err.Message))
                Finally
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub
        ''' <summary>
        ''' Reloads the report definition and data; unlike the search button, it also re-fetches the
        ''' questions and refreshes the filter bar.
        ''' </summary>
        Private Sub RefreshBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RefreshBarButtonItem.ItemClick
            If bEnableEvents = True Then
                Try
                    bEnableEvents = False
                    Cursor = Cursors.WaitCursor
                    SetProgramMessage("Actualizando los datos para recargar el reporte...")
                    ' Keeps a reference to the table currently bound. For example, if one question
                    ' is still unanswered, LoadReport binds nothing new, the reference is
                    ' unchanged and no totals are added.
                    Dim Shown As Object = ReportGridControl.DataSource
                    LoadReport()
                    ' LoadReport reloads the data, and repopulates the columns, only when every
                    ' question is answered, so the totals are added again only then.
                    If ReportGridControl.DataSource IsNot Shown Then LoadNumericalTotals()
                Catch err As Exception
                    MessageBox.Show(String.Format("RefreshBarButtonItem_ItemClick: {0}", err.Message))
                Finally
                    SetProgramMessage("")

                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub
        ''' <summary>
        ''' Not guarded by bEnableEvents, since opening the find panel is instant.
        ''' </summary>
        Private Sub QuickSearchBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles QuickSearchBarButtonItem.ItemClick
            ReportGridView.ShowFindPanel()
        End Sub

        ''' <summary>
        ''' Emails the grid as Excel, using the control's Text (the uppercased report name set by
        ''' LoadReport) as the title. A confirmation is shown only when the helper returns True; a
        ''' False result passes silently.
        ''' </summary>
        Private Sub SendReportByEmailBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SendReportByEmailBarButtonItem.ItemClick
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Try
                    SetProgramMessage("Enviando reporte por correo. Espere un momento por favor...")
                    If CLS_Email.ExportToExcelAndSend(ReportGridControl, Text, ReportConfiguration, SessionId) Then
                        MessageBox.Show("Reporte enviado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Catch err As Exception
                    MessageBox.Show(String.Format("SendReportByEmailBarButtonItem_ItemClick: {0}", err.Message))
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End Sub
        ''' <summary>
        ''' Same action as the quick-search button.
        ''' </summary>
        Private Sub searchBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles searchBarButtonItem.ItemClick
            ReportGridView.ShowFindPanel()
        End Sub


        ''' <summary>
        ''' Writes data to excel file
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ExcelSinFormatoBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExcelSinFormatoBarButtonItem.ItemClick
            ' Writes the raw bound table to a new .xls file in the application folder and opens
            ' it, without the grid's formatting.
            If bEnableEvents Then
                Try
                    bEnableEvents = False
                    Cursor = Cursors.WaitCursor
                    SetProgramMessage("Exportando los datos del reporte...")
                    ' guardando el archivo localmente y abriendolo bajo el directorio de ejecucion de la aplicacion
                    'Fijar el directorio de la aplicacion para crear el archivo XLS
                    Dim ReportName As String = "Report_XLS"
                    Dim DefaultPath As String = Application.StartupPath
                    ' The to-the-second timestamp in the name keeps repeated exports from
                    ' overwriting one another, unless two exports run within the same second.
                    Dim ReportFile As String = String.Format("{0}_{1}.xls", ReportName, Format(Now, "yyyyMMddHHmmss"))
                    Dim ReportFilepath As String = IO.Path.Combine(DefaultPath, ReportFile)
                    Dim ReportFilename_1 As String = ReportFilepath

                    ' Nothing is written when no table is bound yet. If the bound source is not a
                    ' DataTable, the cast throws and the Catch below reports it.
                    Dim rt = CType(Me.ReportGridControl.DataSource, DataTable)
                    If rt IsNot Nothing Then
                        PROCNASA.BusinessLayer.CLS_Excel.Save2ExcelFile(rt, ReportFilename_1)

                        PROCNASA.BusinessLayer.CLS_Excel.OpenExcelFile(ReportFilename_1)
                    End If
                Catch err As Exception
                    MessageBox.Show(String.Format("ExcelSinFormatoBarButtonItem_ItemClick: {0}", err.Message))
                Finally
                    SetProgramMessage("")
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub
        ''' <summary>
        ''' Takes the answers from the filter bar, reloads the data and adds the totals.
        ''' </summary>
        Private Sub FilterBarXtraUserControl1_SearchButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilterBarXtraUserControl1.SearchButtonClick
            If bEnableEvents Then
                Try
                    bEnableEvents = False
                    Cursor = Cursors.WaitCursor
                    SetProgramMessage("Cargando datos...")
                    ReportAnswers = FilterBarXtraUserControl1.GetReportAnswers
                    LoadReportData()
                    LoadNumericalTotals()
                Catch err As Exception
                    MessageBox.Show(String.Format("FilterBarXtraUserControl1_SearchButtonClick: {0}", err.Message))
                Finally
                    SetProgramMessage("")

                    Cursor = Cursors.Default
                    bEnableEvents = True
                    ' The splash manager is Nothing when the load routine never ran, for example
                    ' on the LoadReportData(Hashtable) path, hence the extra check.
                    If SplashScreenManager1 IsNot Nothing AndAlso SplashScreenManager1.IsSplashFormVisible Then
                        SplashScreenManager1.CloseWaitForm()
                    End If
                End Try
            End If
        End Sub

        ''' <summary>
        ''' When the report asks for it and has a name, saves the bound table into the report folder
        ''' under the base name Id_Name; for example, Id 12 and Name "Ventas" give "12_Ventas".
        ''' Errors are shown here and do not stop the load.
        ''' </summary>
        Private Sub GenerateExcelFile()
            Try
                ' generar el archivo xls automaticamente
                If ReportConfiguration.GenerateXls AndAlso Not String.IsNullOrEmpty(ReportConfiguration.Name) Then
                    ' Guarda el archivo de datos para el reporte
                    If Not IO.Directory.Exists(CLS_Report.ReportPath) Then
                        ' Created first so that saving into a missing report folder does not fail.
                        IO.Directory.CreateDirectory(CLS_Report.ReportPath)
                    End If
                    Dim dtData As DataTable = CType(ReportGridControl.DataSource, DataTable)
                    PROCNASA.BusinessLayer.CLS_Excel.Save2ExcelFile(dtData, CLS_Report.ReportPath,
                               $"{ReportConfiguration.Id}_{ReportConfiguration.Name}")
                End If
            Catch ex As Exception
                MessageBox.Show($"GenerateExcelFile: {ex.Message}")
            End Try

        End Sub

        ''' <summary>
        ''' Enables the formatted-Excel button only when the business layer returns a non-empty
        ''' published file name for this report.
        ''' </summary>
        Private Sub CheckForLinkedXLS()
            Try
                ReportBAL = New CLS_ReportBAL
                ReportBAL.ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString

                Dim XLSFile As String = ReportBAL.GetPublishedXLSFile(ReportConfiguration.Id)
                FormattedExcelBarButtonItem.Enabled = Not String.IsNullOrEmpty(XLSFile)
            Catch err As Exception
                MessageBox.Show(String.Format("RR100013.CheckForLinkedXLS: {0}", err.Message))
            End Try

        End Sub

        ''' <summary>
        ''' Public entry point that sets titles, loads the questions into the filter bar, and loads
        ''' the data right away when nothing is left to ask.
        ''' </summary>
        Public Sub LoadReport()
            Try
                ReportBAL = New CLS_ReportBAL
                ReportBAL.ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString
                ' Custom reports skip everything below.
                If Not IsCustomReport Then
                    ' nombre del reporte
                    Dim titulo = ""


                    If ReportConfiguration IsNot Nothing Then
                        With ReportConfiguration
                            ' A Nothing Name raises an exception here, which the Catch below
                            ' reports, and nothing is loaded.
                            Me.Text = .Name.Trim.ToUpper
                            ReportGridView.ViewCaption = .Name.Trim
                            ReportRibbonPage.Text = .Name.Trim

                            SetProgramMessage("Se cargan los filtros predefinidos en el origen de datos del cubo.")

                            ReportQuestions = ReportBAL.GetReportVariables(ReportConfiguration.Id)
                            FilterBarXtraUserControl1.LoadReportQuestions(ReportQuestions, ParameterAnswers)
                            ' With questions still open, the filter bar stays visible and data
                            ' waits for the search button.
                            If ReportQuestions.Count = 0 OrElse FilterBarXtraUserControl1.AllQuestionAnswered Then
                                FilterBarXtraUserControl1.Visible = False
                                ReportAnswers = FilterBarXtraUserControl1.GetReportAnswers
                                LoadReportData()
                            End If
                        End With
                    Else
                        ' Without a report definition there is nothing to show, so the host form
                        ' is closed.
                        MessageBox.Show("No recibí el parámetro de reporte a desplegar.")
                        Call Me.ParentForm.Close()
                    End If
                End If

            Catch err As Exception
                MessageBox.Show(String.Format("LoadReport: {0}", err.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Prefers the stored procedure over the SQL statement. It relies on callers having set
        ''' ReportBAL and ReportAnswers first.
        ''' </summary>
        Private Sub LoadReportData()
            Try
                With ReportConfiguration
                    Dim IsLoaded As Boolean = True
                    ' The wait-form text is updated only while the wait form is showing.
                    If SplashScreenManager1 IsNot Nothing AndAlso SplashScreenManager1.IsSplashFormVisible Then
                        SplashScreenManager1.SetWaitFormDescription("Cargando los datos del reporte...")
                    End If
                    ' Cargando los datos para el reporte
                    If Not String.IsNullOrEmpty(.StoredProcedure) Then
                        If IsLoaded Then

                            ' The stored-procedure call receives the whole configuration plus the
                            ' answers; the SQL path below passes only the statement text.
                            ReportGridControl.DataSource = ReportBAL.GetReportTableFromStoredProcedure(ReportConfiguration, ReportAnswers)
                            ' Rebuilds the grid columns from the new table. The column-level
                            ' settings that follow (editors and totals) must come after this,
                            ' because it replaces the columns.
                            ReportGridView.PopulateColumns()
                        End If

                    ElseIf Not String.IsNullOrEmpty(.SQLStatement) Then
                        If IsLoaded Then

                            ReportGridControl.DataSource = ReportBAL.GetReportTable(ReportConfiguration.SQLStatement, ReportAnswers)
                            ReportGridView.PopulateColumns()
                        End If

                    Else
                        ' With neither a procedure nor a statement the report cannot run. Exit Sub
                        ' leaves before the XML, Excel and linked-file steps and before the final
                        ' column sizing.
                        MessageBox.Show("No es posible ejecutar este reporte.")
                        Call Me.ParentForm.Close()
                        Exit Sub
                    End If
                    ' Best fit is run again at the end of the method, after auto width is turned
                    ' off.
                    ReportGridView.BestFitColumns()
                    ReportGridView.OptionsView.RowAutoHeight = True
                    ' agregar la exhibición de la información multilinea dentro de cada columna
                    For Each gv As DevExpress.XtraGrid.Columns.GridColumn In ReportGridView.Columns
                        ' agregar la propiedad a los elementos del grid 
                        Dim riMemo As New RepositoryItemMemoEdit
                        ' Each column gets its own read-only memo editor with auto height.
                        ' Together with RowAutoHeight, this lets multi-line values make their rows
                        ' taller instead of being cut off.
                        riMemo.ReadOnly = True
                        riMemo.AutoHeight = True
                        riMemo.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
                        riMemo.WordWrap = True
                        ' The editor is registered with the grid control so that the grid can use
                        ' it for the column.
                        ReportGridView.GridControl.RepositoryItems.Add(riMemo)
                        ReportGridView.Columns(gv.FieldName).ColumnEdit = riMemo

                    Next
                    ' The XML file name is the report name with spaces replaced by underscores;
                    ' for example, "Ventas Mensuales" becomes "Ventas_Mensuales".
                    If .GenerateXml AndAlso ReportGridControl.DataSource IsNot Nothing Then ReportBAL.CreateXMLFileData(CType(ReportGridControl.DataSource, DataTable), Replace(.Name, " ", "_"))
                    ' GenerateExcelFile checks its own configuration flag, so it is called
                    ' unconditionally.
                    GenerateExcelFile()
                    ' verificar si hay un xls asociado para mostratselo al usuario
                    CheckForLinkedXLS()

                End With
            Catch err As Exception
                ' Errors are shown without a prefix, and the column sizing below still runs.
                MessageBox.Show(err.Message)
            End Try
            ' Turning off auto width lets best fit widen columns past the visible area.
            ReportGridView.OptionsView.ColumnAutoWidth = False
            ReportGridView.BestFitColumns()
        End Sub

        ''' <summary>
        ''' Adds group-row and footer sums for columns typed Double, Integer or Int64; columns of
        ''' other types, such as Decimal, get no totals. For example, values 1234.5 and 10 give a
        ''' footer of 1,244.50, with separators following the current culture.
        ''' </summary>
        Private Sub LoadNumericalTotals()
            ' hay un dataTable vinculado ?
            Try
                Dim dtReport As DataTable = CType(ReportGridControl.DataSource, DataTable)
                If dtReport IsNot Nothing AndAlso dtReport.Columns.Count > 0 Then
                    For Each column As DataColumn In dtReport.Columns
                        ' The type test reads the bound DataTable's column types, which is why
                        ' this must run after the data is bound.
                        If GetType(Double).Equals(column.DataType) OrElse GetType(Integer).Equals(column.DataType) OrElse GetType(Int64).Equals(column.DataType) Then
                            ' Group sums appear only once the user groups the grid.
                            ReportGridView.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, column.ColumnName, ReportGridView.Columns(column.ColumnName))
                            ' Sets footer summary
                            ReportGridView.Columns(column.ColumnName).Summary.Add(DevExpress.Data.SummaryItemType.Sum, column.ColumnName, "{0:N2}")
                            ' Cells are shown with two decimals as well, so an Integer 7 displays
                            ' as 7.00.
                            ReportGridView.Columns(column.ColumnName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                            ReportGridView.Columns(column.ColumnName).DisplayFormat.FormatString = "N2"
                        End If
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Any exception from setting the caption is swallowed, so a status message never
        ''' interrupts a load or export.
        ''' </summary>
        Public Sub SetProgramMessage(Message As String)
            Try
                If ProgramMessageBarStaticItem IsNot Nothing Then
                    ProgramMessageBarStaticItem.Caption = Message
                End If
            Catch ex As Exception

            End Try
        End Sub
    End Class
End Namespace
