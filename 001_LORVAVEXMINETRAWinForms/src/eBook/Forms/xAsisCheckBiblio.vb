' Connects to a library project's eBook database and loads its books, views, filters, F4 helps,
' reports, subsets and integrators into grids where rows can be ticked, as steps of a wizard. The
' user first enters a licence, and validating it fills the project lookup from the licence
' service. The Validate button then builds a connection string from the chosen project's server
' details and verifies it. If that works, it loads the grids, switching the global
' SystemConnectionString to the library before most library reads. ConexionValidada records
' whether the last attempt loaded everything, and the configuration page checks it on commit.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Utils
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
Partial Public Class xAsisCheckBiblio

    Friend WithEvents GridColumn_descripcion_integrador As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn_vistas_BookId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn_BooksOrigen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn_TemplateId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn_IdPlantilla As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn_BookId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn_BOOKS_booktype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn_vistas_PlantillaId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn_filtros_desc_doc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn_Vistas_Book As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn_Vistas_Plantilla As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn_NombreCampo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn_PLANTILLA As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn_plantillapadre As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn_SourceType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn_SourceId As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents SplashScreenManager1 As DevExpress.XtraSplashScreen.SplashScreenManager

    ''' <summary>
    ''' Created on demand when the licence field is validated. The Validate button calls GetProject
    ''' on it, so a licence must be validated before a project can be picked and loaded.
    ''' </summary>
    Private LicenseServiceProxy As LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
    ''' <summary>
    ''' Set from GetLicense with the trimmed licence text. Its SerialKey selects which projects
    ''' appear in the lookup.
    ''' </summary>
    Private LicenseInfo As LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_LicenseInfo

    ''' <summary>
    ''' ConnectionStringActual is taken from CONN_STRING_BOOK on each Validate click, and FormClosed
    ''' restores it. ConnectionStringBiblioteca is replaced only after the library database has been
    ''' verified.
    ''' </summary>
    Private ConnectionStringActual, ConnectionStringBiblioteca As String

    ''' <summary>
    ''' Each grid view gets one check-mark selection helper. All of them are created on the first
    ''' activation of the form.
    ''' </summary>
    Private TempGridCheckMarksSelectionBooks As Common.GridCheckMarksSelection
    Private TempGridCheckMarksSelectionVistas As Common.GridCheckMarksSelection
    Private TempGridCheckMarksSelectionFiltros As Common.GridCheckMarksSelection
    Private TempGridCheckMarksSelectionAyuda As Common.GridCheckMarksSelection
    Private TempGridCheckMarksSelectionF4 As Common.GridCheckMarksSelection
    Private TempGridCheckMarksSelectionReportes As Common.GridCheckMarksSelection
    Private TempGridCheckMarksSelectionSub As Common.GridCheckMarksSelection
    Private TempGridCheckMarksSelectionIntergrador As Common.GridCheckMarksSelection

    ''' <summary>
    ''' Gate for the configuration page. Only a Validate attempt that loads every grid sets it True.
    ''' </summary>
    Private ConexionValidada As Boolean

    ''' <summary>
    ''' Hold the results of the last load. Each table is also assigned as its grid's DataSource, so
    ''' the grid shows these same DataTable objects.
    ''' </summary>
    Public dtBooks_Biblioteca As DataTable
    Public dtViews_Biblioteca As DataTable
    Public dtFiltros_Origen As DataTable
    Public dtAyudasOrigen As DataTable
    Public dtTodosCamposConAyuda As DataTable
    Public dtReportesOrigen As DataTable
    Public dtSubconjuntosOrigen As DataTable
    Public dtIntegradoresOrigen As DataTable

    ''' <summary>
    ''' The setup runs only on the first activation because bStart is cleared at once. bEnableEvents
    ''' is held False while the helpers are attached, so handlers guarded by it do nothing
    ''' meanwhile.
    ''' </summary>
    Private Sub xAsisCheckBiblio_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Text = My.Resources.AssemblyName
                Me.FormNameBarStaticItem.Caption = Name
                TempGridCheckMarksSelectionBooks = New Common.GridCheckMarksSelection(GridViewBooks)
                TempGridCheckMarksSelectionVistas = New Common.GridCheckMarksSelection(Me.GridView_Vistas)
                TempGridCheckMarksSelectionFiltros = New Common.GridCheckMarksSelection(Me.GridView_Filtros)
                TempGridCheckMarksSelectionAyuda = New Common.GridCheckMarksSelection(Me.GridView_Ayuda)
                TempGridCheckMarksSelectionF4 = New Common.GridCheckMarksSelection(Me.GridView_F4)
                TempGridCheckMarksSelectionReportes = New Common.GridCheckMarksSelection(Me.GridView_reportes)
                TempGridCheckMarksSelectionSub = New Common.GridCheckMarksSelection(Me.GridView_Subconjunto)
                TempGridCheckMarksSelectionIntergrador = New Common.GridCheckMarksSelection(Me.GridView_Integradores)
                Try
                Catch ex As Exception
                    MessageBox.Show(String.Format("xAsisCheckBiblio_Activated: {0}", ex.Message))
                Finally
                    Me.SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub ProyectosLookUpEdit1_EditValueChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub xAsisCheckBiblio_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' bEnableEvents guards against re-entry. Every exit passes through Finally, including the Exit
    ''' Sub when no project is picked, and Finally restores the flag and the cursor.
    ''' </summary>
    Private Sub ValidateSimpleButton_Click_1(sender As Object, e As EventArgs) Handles ValidateSimpleButton.Click
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                If ProyectosLookUpEdit1.EditValue Is Nothing Then
                    MessageBox.Show("Debe elegir el Proyecto Biblioteca.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ConnectionStringBiblioteca = ConnectionStringBiblioteca
                ' Cleared before any work. If a later step throws or fails, the flag stays False
                ' and the configuration page keeps warning.
                ConexionValidada = False
                ConnectionStringActual = LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK
                ' The lookup's ValueMember is "Id", set after licence validation, so EditValue
                ' holds the project's integer Id.
                Dim selectedProjectId As Integer = CType(ProyectosLookUpEdit1.EditValue, Integer)
                Dim p As CLS_ProjectInfo
                p = LicenseServiceProxy.GetProject(selectedProjectId)

                ' The library connection is built from the project's eBook server, database, user
                ' and password, not from the application's current settings.
                Dim dbInfo As New CLS_DatabaseConnectionInfo

                dbInfo.Server = p.EbookServer
                dbInfo.Database = p.EbookDatabase
                dbInfo.UserName = p.EbookUser
                dbInfo.Password = p.EbookPassword

                Dim dbConn As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_DatabaseConnection
                Dim strDBConn As String = dbConn.GetConnectionString(dbInfo)
                ' An empty string means no connection could be formed, and the message below is
                ' shown. A non-empty string is still tested with VerifyDatabaseConnection before
                ' anything is loaded.
                If Not String.IsNullOrEmpty(strDBConn) Then
                    If LORVAVEX.EVRERA.DataAccess.SqlHelper.VerifyDatabaseConnection(strDBConn) Then
                        MessageBox.Show("La conexión fué realizada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        ConnectionStringBiblioteca = strDBConn
                        Dim BookBibliotecaBAL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book
                        'Consulta de la Biblioteca.
                        BookBibliotecaBAL.ConnectionString = ConnectionStringBiblioteca
                        ' This object reads through its own ConnectionString property. The
                        ' business objects below take the library connection from the global
                        ' SystemConnectionString, which is why it is set before them.
                        dtBooks_Biblioteca = BookBibliotecaBAL.GetSimpleHelpTable
                        GridControlBooks.DataSource = dtBooks_Biblioteca
                        'VISTAS
                        Dim ViewBAL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View
                        ' From here the global connection points at the library, and this handler
                        ' leaves it that way when it ends.
                        LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                        'Consulta de las Vistas
                        dtViews_Biblioteca = CLS_View.GetSimpleHelpTableActualizarProyectobyBiblioteca
                        GridControl_Vistas.DataSource = dtViews_Biblioteca
                        'FILTROS.
                        LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                        Dim FiltersBAL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters
                        dtFiltros_Origen = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters.GetSimpleHelpTableActualizarProyectobyBiblioteca
                        GridControl_Filtros.DataSource = dtFiltros_Origen
                        'AYUDAS
                        LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                        Dim bal As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_HELP
                        Dim query As String
                        ' Keeps help catalogue rows whose CLAVE starts with AF4 and whose ESTATUS
                        ' is 'A'. Their columns are renamed id, description and BooksOrigen for
                        ' the grid.
                        query = "SELECT tab_id as id, descrip as description,TABNOM as BooksOrigen FROM dbTAB_EST WHERE CLAVE like 'AF4%' AND ESTATUS = 'A'"

                        dtAyudasOrigen = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(query, ConnectionStringBiblioteca)
                        GridControl_Ayuda.DataSource = dtAyudasOrigen
                        ' UNION ALL stacks three field tables into one shape. Each branch gives
                        ' the row id, its help key as IDHELP, a literal table name, the field
                        ' name, the literal id and key column names, and the template id,
                        ' description and parent from dbconf_doc. Only fields whose help key is
                        ' above zero are kept. The inner join drops fields whose template has no
                        ' dbconf_doc row. For example, a dbDOC_GRL01 row with C_DATO 7 comes out
                        ' with IDHELP 7 and NombreTabla 'dbDOC_GRL01'.
                        query = "SELECT  F4.ID_CVE02 as ID, F4.C_CLAVE AS IDHELP, 'dbDOC_CVE02' as NombreTabla, F4.CLAVE as NombreCampo, 'ID_CVE02' as NombreIdCampo,'C_CLAVE' as ClaveCampo,F4.PLANTILLA as IdPlantilla,d.desc_doc as Plantilla,d.plantillapadre FROM dbDOC_CVE02 F4 "
                        query = query & "INNER JOIN dbconf_doc d on F4.PLANTILLA=d.cve_doc  WHERE F4.C_CLAVE>0  UNION ALL "
                        query = query & "SELECT F4.ID_DATO01 as ID, F4.C_DATO AS IDHELP, 'dbDOC_GRL01' as NombreTabla, F4.dato_gen as NombreCampo, 'ID_DATO01' as NombreIdCampo,'C_DATO' as ClaveCampo,F4.PLANTILLA as IdPlantilla,d.desc_doc as Plantilla,d.plantillapadre FROM dbDOC_GRL01 F4 "
                        query = query & "INNER JOIN dbconf_doc d on F4.PLANTILLA=d.cve_doc  WHERE F4.C_DATO>0  UNION ALL "
                        query = query & "SELECT F4.ID_NUM as ID, F4.C_NUM AS IDHELP, 'dbDOC_NUM03' as NombreTabla, F4.DATO_NUM as NombreCampo, 'ID_NUM' as NombreIdCampo,'C_NUM' as ClaveCampo,F4.PLANTILLA as IdPlantilla,d.desc_doc as Plantilla,d.plantillapadre FROM dbDOC_NUM03 F4 "
                        query = query & "INNER JOIN dbconf_doc d on F4.PLANTILLA=d.cve_doc  WHERE F4.C_NUM>0"

                        dtTodosCamposConAyuda = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(query, ConnectionStringBiblioteca)
                        GridControlF4.DataSource = dtTodosCamposConAyuda

                        ' Read through BookBibliotecaBAL's own connection, before the global
                        ' connection is switched.
                        Dim dtBooks_PB As DataTable = BookBibliotecaBAL.GetBookSimpleReport                         'Origen 
                        ' The global connection points at the current project only around the read
                        ' of the current project's book report.
                        LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringActual

                        Dim BookActualBAL As New CLS_Book

                        'BOOKS ORIGEN
                        Dim dtBooks_Origen As DataTable = BookActualBAL.GetBookSimpleReport

                        ' Points the global connection back at the library for the reports,
                        ' subsets and integrators that follow.
                        LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca

                        LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                        Dim brb As New CLS_ReportBAL

                        dtReportesOrigen = brb.GetSimpleHelpTable
                        GridControl_Reportes.DataSource = dtReportesOrigen

                        LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                        Dim bss As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet

                        dtSubconjuntosOrigen = bss.GetSimpleHelpTableActualizarProyectobyBiblioteca
                        GridControl_subconjunto.DataSource = dtSubconjuntosOrigen

                        LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                        Dim bic As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL
                        dtIntegradoresOrigen = bic.GetSimpleIntegradorActualizarProyectobyBiblioteca
                        GridControl_Integradores.DataSource = dtIntegradoresOrigen

                        ' Reached only when every grid has loaded. Each attempt clears the flag
                        ' first, so a later attempt that fails leaves it False.
                        ConexionValidada = True
                    Else
                        ' A connection that cannot be verified leaves the grids as they were
                        ' and ConexionValidada False.
                        MessageBox.Show("No fué posible realizar la conexión, favor de verificar que la BDD del Proyecto esté visible desde este equipo.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If
                Else
                    ' Reached when the project details give an empty connection string. The grids
                    ' are untouched and ConexionValidada stays False.
                    MessageBox.Show("Error: No fué posible obtener el string de conexión del Proyecto.")

                End If

            Catch ex As Exception
                ' Any exception ends the load here. Grids already assigned keep their new data,
                ' and ConexionValidada stays False.
                MessageBox.Show(String.Format("ValidateBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Validating the licence field is what fills the project lookup, which the Validate button
    ''' depends on.
    ''' </summary>
    Private Sub LicenciaTextEdit_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles LicenciaTextEdit.Validating
        Try
            ' An empty licence only shows a message. e.Cancel is not set, so focus can leave the
            ' field and the lookup stays unchanged.
            If String.IsNullOrEmpty(Me.LicenciaTextEdit.Text.Trim()) Then
                MessageBox.Show("Favor de capturar la Licencia donde se encuentra la Biblioteca.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                GoTo SalirProgram
            End If
            If Not String.IsNullOrEmpty(Me.LicenciaTextEdit.Text.Trim()) Then
                ' The licence must be exactly 19 characters. For example, 18 characters clears the
                ' field and cancels so focus stays, while 19 goes on to the licence service. The
                ' length is taken on the untrimmed text, while the lookup uses the trimmed text.
                If LicenciaTextEdit.Text.Length <> 19 Then
                    MessageBox.Show("Favor de capturar la Licencia donde se encuentra la Biblioteca.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    LicenciaTextEdit.Text = ""
                    e.Cancel = True
                    GoTo SalirProgram
                End If

                ' The proxy is created once and reused by later validations and by the Validate
                ' button.
                If LicenseServiceProxy Is Nothing Then
                    LicenseServiceProxy = New LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
                End If
                Dim s As String = String.Format("Servidor: {0}", LicenseServiceProxy.LicenseServiceActive.ToString())
                LicenseInfo = LicenseServiceProxy.GetLicense(LicenciaTextEdit.Text.Trim)
                ' GetLicense returning Nothing means the licence was not found. Validation is
                ' cancelled so focus stays in the field.
                If LicenseInfo Is Nothing Then
                    MessageBox.Show("La Licencia capturada no es válida, favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                    GoTo SalirProgram
                End If
                If Not String.IsNullOrEmpty(Me.LicenciaTextEdit.Text.Trim()) Then
                    ' Only a licence that passes ValidateLicense refreshes the lookup. A failing
                    ' one leaves the earlier project list in place.
                    If LicenseServiceProxy.ValidateLicense(LicenseInfo) Then
                        Dim lista As List(Of CLS_ProjectInfo) = LicenseServiceProxy.GetProjects(LicenseInfo.SerialKey)
                        ' The lookup shows ConfigurationName but stores Id, which the Validate
                        ' handler converts to Integer.
                        ProyectosLookUpEdit1.Properties.DataSource = lista
                        ProyectosLookUpEdit1.Properties.DisplayMember = "ConfigurationName"
                        ProyectosLookUpEdit1.Properties.ValueMember = "Id"

                    End If
                End If
            End If

        Catch ex As Exception
            ' Exceptions are reported but e.Cancel is not set, so focus can leave the field.
            MessageBox.Show(String.Concat("LicenciaTextEdit: ", ex.Message), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
' Every early exit jumps here and skips the remaining checks.
SalirProgram:

    End Sub

    Private Sub BooksWizardPage_PageCommit(ByVal sender As Object, ByVal e As System.EventArgs) Handles BooksWizardPage.PageCommit
        ValidarBooks(String.Empty)
    End Sub

    Private Sub VistasWizardPage_PageRollback(sender As Object, e As EventArgs) Handles VistasWizardPage.PageRollback
    End Sub
    Private Sub xAsisCheckBiblio_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The wizard's pages read the library through the global connection, so it is pointed back
        ' at the current project only when the wizard closes.
        If ConnectionStringActual IsNot Nothing Then LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringActual
    End Sub

    ''' <summary>
    ''' ConexionValidada becomes True only at the end of a full load in the Validate handler. So
    ''' this warns if Validate was never pressed or its last attempt did not finish.
    ''' </summary>
    Private Sub ValidarConfWizardPage_PageCommit(sender As Object, e As EventArgs) Handles ValidarConfWizardPage.PageCommit
        If Not ConexionValidada Then
            MessageBox.Show("No se ha validado la conexion, por favor presione el boton Validar Conexión", "Validar Conexion", MessageBoxButtons.OK)
            Exit Sub
        End If
    End Sub

End Class
End Namespace
