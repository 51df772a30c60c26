Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA.GLOBAL
Imports System.IO

Namespace eBook.Forms
''' <summary>
''' Esta forma permite exportar a excel y desplegar vistas preliminares de los reportes registrados en procnasa y hechos en xbook
''' </summary>
''' <remarks>
''' Esta forma recibe como parametro un objeto de tipo CLS_ReportInfo.
''' De este objeto requiere la propiedad ExternalFile y StoredProcedure para saber si se obtendra la informacion de sql server o de cubos de sql server
''' </remarks>
''' <history>
''' 18/Oct/2008 - Creación.
''' </history>
Public Class xEBR100016

    Private ReportBAL As CLS_ReportBAL
    Public ReportAnswers As Hashtable
    Private ReportQuestions As List(Of CLS_ReportQuestionInfo)

    Private m_ReportConfiguration As CLS_ReportInfo
    ''' <summary>
    ''' Objeto de tipo CLS_ReportInfo con la configuracion del reporte a desplegar
    ''' </summary>
    ''' <remarks>
    ''' Es importante recordar que se debe de enviar a la forma la propiedad CLS_ReportInfo.Name de esta propiedad
    ''' para saber que reporte desplegar
    ''' </remarks>
    ''' <history>
    ''' 18/Oct/2008 - Creación.
    ''' {7/11/2013} Se modifica para que sea una propiedad
    ''' </history>
    Public Property ReportConfiguration() As CLS_ReportInfo
        Get
            Return Me.m_ReportConfiguration
        End Get
        Set(ByVal value As CLS_ReportInfo)
            Me.m_ReportConfiguration = value
        End Set
    End Property


    Private m_ParameterAnwers As ArrayList
    ''' <summary>
    ''' Lista de parametros a enviar al storeprocedure
    ''' </summary>
    ''' <remarks>
    ''' Una instancia de la clase ArrayList que contiene las respuestas para consultar los datos del reporte
    ''' </remarks>
    ''' <history>
    ''' {2014/04/02}  Creación
    ''' </history>
    Public Property ParameterAnswers() As ArrayList
        Get
            Return Me.m_ParameterAnwers
        End Get
        Set(ByVal value As ArrayList)
            Me.m_ParameterAnwers = value
        End Set
    End Property


    Private m_IsCustomReport As Boolean
    ''' <summary>
    ''' Indica si el reporte debe desplegarse como edición del diseñador de reportes básicos
    ''' </summary>
    ''' <history>
    ''' 07/Abril/2010    Creacion
    ''' </history>
    Public Property IsCustomReport() As Boolean
        Get
            Return Me.m_IsCustomReport
        End Get
        Set(ByVal value As Boolean)
            Me.m_IsCustomReport = value
        End Set
    End Property

    Private m_SessionId As Integer
    ''' <summary>
    ''' Sesion de la cual se obtuvo el reporte
    ''' </summary>
    ''' <history>
    ''' (12/Nov/2010)   Creación
    ''' </history>
    Public Property SessionId() As Integer
        Get
            Return m_SessionId
        End Get
        Set(ByVal value As Integer)
            m_SessionId = value
        End Set
    End Property



    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal ReportInfo As CLS_ReportInfo)
        InitializeComponent()
        Me.ReportConfiguration = ReportInfo
    End Sub

    Public Sub New(ByVal ReportInfo As CLS_ReportInfo, ByVal Parameter_Answers As ArrayList)
        InitializeComponent()
        Me.ReportConfiguration = ReportInfo
        Me.ParameterAnswers = Parameter_Answers
    End Sub

    ''' <summary>
    ''' Runs once per form instance. The bEnableEvents flag is cleared for the whole load, so ribbon
    ''' and filter bar handlers do nothing until the Finally block sets it back.
    ''' </summary>
    Private Sub xEBR100015_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.bEnableEvents Then

            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            'Se muestra el nombre del ensamblado en la barra del formulario
            Me.Text = My.Resources.AssemblyName
            Me.FormNameBarStaticItem.Caption = MyBase.Name

            'Habilita el panel de buqueda en el grid
            ReportGridView.ShowFindPanel()

            'Ocultamos el boton de actualizar
            Me.RefreshBarButtonItem.Visibility = -1
            Me.FilterBarXtraUserControl1.Visible = False


            ' The form is shown before the query runs, so the window and status message are
            ' visible while the data loads.
            Me.Show()

            Try
                Me.SetProgramMessage("Obteniendo los datos del reporte, espere un momento por favor...")
                Me.LoadReport()
                ' Totals are added here and after a refresh. LoadReport must run first so the
                ' grid has a DataTable and its columns.
                Me.LoadNumericalTotals()

            Catch ex As System.Exception
                MessageBox.Show(String.Format("xEBR100015_Load: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
                'Cerramos el splash del filterbar
                If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()


            End Try

        End If
    End Sub

#Region "Ribbon"
    ''' <summary>
    ''' Genera un preview del reporte
    ''' </summary>
    ''' <history>
    ''' 18/Oct/2008      Creado
    ''' </history>
    Private Sub PrintPreviewBarLargeButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick
        ' Every handler uses the same guard: check bEnableEvents, clear it, do the work, and
        ' restore it in Finally so a failure cannot leave the form unresponsive.
        If Me.bEnableEvents Then

            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try

                Me.SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")
                Me.ReportGridControl.ShowPrintPreview()
            Catch ex As System.Exception
                MessageBox.Show(String.Format("PrintPreviewBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Exporta la matriz a excel
    ''' </summary>
    ''' <history>
    ''' 17/Nov/2008      Creado
    ''' </history>
    Private Sub ExportExcelBarLargeButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick
        If Me.bEnableEvents Then

            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try

                Me.SetProgramMessage("Exportando a Excel. Espere un momento por favor...")
                CLS_Excel.ExportAndOpenExcelFile(Me.ReportGridControl)

                'Las maniobras hechas en las siguientes lineas paliatomente corren un bug con las sumarizaciones que se
                'generan en el gridview
                ReportGridView.OptionsView.ColumnAutoWidth = False
                Me.ReportGridView.BestFitColumns()

            Catch ex As System.Exception
                MessageBox.Show(String.Format("ExportExcelBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub


    ''' <summary>
    ''' Abre el archivo formateado (plantilla) que tiene asignado el reporte .
    ''' </summary>
    ''' <remarks>
    ''' Se obtiene el archivo desde la base de datos y se guarda en la ruta de reportes.
    ''' Despues se abre el vinculo para que se llene la plantilla
    ''' </remarks>
    ''' <history>
    ''' 16/Dic/2011      Creado
    ''' </history>
    Private Sub FormattedExcelFileBarLargeButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FormattedExcelBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Try
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If Not Me.ReportConfiguration Is Nothing Then

                    'Recuperamos el archivo desde la base
                    Dim FileAttachBAL As New CLS_FileAttach
                    Dim fileInfo As CLS_FileAttachInfo

                    'Obtenemos el archivo a exportar
                    fileInfo = FileAttachBAL.GetFileAttach("XLSReport", ReportConfiguration.Id, False)

                    'Descargamos el archivo a disco duro
                    Dim FullFilePath As String
                    ' The template is written into CLS_Report.ReportPath. Excel is opened only
                    ' when a non-blank path comes back.
                    FullFilePath = FileAttachBAL.DownloadFileData(fileInfo, CLS_Report.ReportPath)

                    If FullFilePath IsNot Nothing AndAlso FullFilePath.Trim <> "" Then
                        ' The inner Try shows an Excel open failure as a plain message without the
                        ' handler name.
                        Try
                            LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.OpenExcelFile(FullFilePath)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                    End If

                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("FormattedExcelFileBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try

        End If
    End Sub


    ''' <summary>
    ''' Actualiza los datos del reporte
    ''' </summary>
    ''' <history>
    ''' 18/Oct/2008      Creado
    ''' </history>
    Private Sub RefreshBarLargeButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RefreshBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Try

                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                'Mostramos el estado del proceso
                Me.SetProgramMessage("Actualizando los datos para recargar el reporte...")

                'Cargamos las variables del reporte
                Dim ParamsMet As Boolean = True

                Dim ParentForm As Form = Me.MdiParent
                Dim Shown As Object = Me.ReportGridControl.DataSource

                'si habia preguntas en el asistente del reporte, vover a generar las preguntas y recargar el reporte
                If ReportQuestions.Count > 0 Then
                    Dim DictAnswers As Hashtable = CLS_Report.LoadReportAnswers(ParentForm, ReportQuestions, New ArrayList, True)
                    ' Nothing keeps the current data. Exit Sub still runs the Finally block, so
                    ' the message, cursor and flag are restored.
                    If DictAnswers Is Nothing Then

                        Exit Sub
                    Else
                        Me.ReportAnswers = DictAnswers
                        Me.LoadReport()
                    End If
                Else
                    'Si no habia preguntas, solo recargar el reporte
                    Me.LoadReport()
                End If
                ' A reload repopulates the columns, so the totals are added to them again.
                If Me.ReportGridControl.DataSource IsNot Shown Then Me.LoadNumericalTotals()

            Catch ex As System.Exception
                MessageBox.Show(String.Format("RefreshBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Habilita la busqueda rapida en el grid 
    ''' </summary>
    ''' <history>
    ''' {22/Sep/2008} Creado
    ''' </history>
    Private Sub QuickSearchBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles QuickSearchBarButtonItem.ItemClick
        Me.ReportGridView.ShowFindPanel()
    End Sub

    ''' <summary>
    ''' Se envia por correo esta forma,  exportada a excel.
    ''' </summary>
    ''' <remarks>
    ''' Se exporta la forma a un archivo excel, despues se adjunta el archivo al email y se envia.
    ''' </remarks>
    ''' <history>
    ''' 20-Nov-2008      Creado.
    ''' </history>
    Private Sub SendReportByEmailBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SendReportByEmailBarButtonItem.ItemClick
        If Me.bEnableEvents Then

            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Me.SetProgramMessage("Enviando reporte por correo. Espere un momento por favor...")

                ' The confirmation appears only when the send returns True. A False result shows
                ' nothing.
                If CLS_Email.ExportToExcelAndSend(Me.ReportGridControl, Me.Text, ReportConfiguration, SessionId) Then
                    MessageBox.Show("Reporte enviado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As System.Exception
                MessageBox.Show(String.Format("SendReportByEmailBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub

    ' Se levanta el find Panel del grid de resultados
    Private Sub searchBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles searchBarButtonItem.ItemClick
        Me.ReportGridView.ShowFindPanel()
    End Sub

    ''' <summary>
    ''' Exporta el reporte a Excel sin formateo
    ''' </summary>
    ''' <history>
    ''' 09/Dic/2011      Creado
    ''' </history>
    Private Sub ExcelSinFormatoBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExcelSinFormatoBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Try
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                Me.SetProgramMessage("Exportando los datos del reporte...")

                Dim docNombre As String = "Report_XLS"
                Dim appPath As String = Application.StartupPath
                ' The timestamp has one-second resolution, so two exports within the same second
                ' produce the same name in Application.StartupPath.
                Dim ext As String = String.Format("{0}_{1}.xls", docNombre, Format(Now, "yyyyMMddHHmmss"))
                'Obtenemos el archivo a exportar
                Dim fileToSave = Path.Combine(appPath, ext)
                'Descargamos el archivo a disco duro
                Dim pathToSave As String = fileToSave

                ' The grid's DataSource is read as a DataTable. With no data, nothing is saved or
                ' opened and no message is shown.
                Dim dt As DataTable = Me.ReportGridControl.DataSource
                If dt IsNot Nothing Then
                    LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.Save2ExcelFile(dt, pathToSave)
                    LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.OpenExcelFile(pathToSave)
                End If


            Catch ex As System.Exception
                MessageBox.Show(String.Format("ExcelSinFormatoBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try

        End If
    End Sub

#End Region

#Region "Filter Bar"
    ''' <summary>
    ''' Actualizacion de datos.
    ''' </summary>
    ''' <remarks>
    ''' Evento que se ejecuta cuando se da clic en el botón Buscar de la barra de filtrado.
    ''' </remarks>
    ''' <history>
    ''' 15/Feb/2011      Creado
    ''' </history>
    Private Sub FilterBarXtraUserControl1_SearchButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilterBarXtraUserControl1.SearchButtonClick
        If Me.bEnableEvents Then

            Try
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                Me.SetProgramMessage("Cargando datos...")

                'Desplegamos el splash de loading
                If Not SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.ShowWaitForm()

                'Obtenemos las respuestas de la barra de filtrado
                Me.ReportAnswers = Me.FilterBarXtraUserControl1.GetReportAnswers()

                'Cargamos los datos del reporte
                Me.LoadReportData()

            Catch ex As System.Exception
                MessageBox.Show(String.Format("FilterBarXtraUserControl1_SearchButtonClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
                'Cerramos el splash del filterbar
                If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
            End Try

        End If
    End Sub


#End Region

#Region "Metodos Privados"

    ''' <summary>
    ''' Genera automaticamente el archivo Xls si es que asi el reporte esta configurado. Adicionalmente generara una copia diaria del archivo. 
    ''' Esto con el fin de registrar la seguridad a la informacion que el usuario exporto en ese dia.
    ''' </summary>
    ''' <history>
    ''' 09/Dic/2011      Creado
    ''' [15/Oct/2012] Solo si verifica que Generar xml para semaforos esta checado, sigue con la opcion de generar el archivo EXCEL,
    ''' ya que tiene que existir nombre del reporte pasado para no intentar generar un excel sin nombre
    ''' 25/Jun/2019 Se modificó la propiedad que indica la restricción para la generación de documentos XLS, en este componente se agregó 
    ''' la propiedad GenerateXls, la cuál ya existe y también se añadió la restricción de que el Report tenga un nombre para poder crear los documentos XLS, ya que 
    ''' se generaban documentos si un nombre.
    ''' </history>
    Private Sub GenerateExcelFile()

        Try
            ' Both conditions are required. Without a name the file name would be only the Id and
            ' an underscore.
            If ReportConfiguration.GenerateXls AndAlso Not String.IsNullOrEmpty(Me.ReportConfiguration.Name) Then
                'Aseguramos que existe el directorio donde se guardara el archivo
                If Not System.IO.Directory.Exists(CLS_Report.ReportPath) Then System.IO.Directory.CreateDirectory(CLS_Report.ReportPath)

                'tomo el valor del data Source que es un DataTable
                Dim dt As DataTable = Me.ReportGridControl.DataSource

                ' The file name is "{Id}_{Name}", for example Id 42 and Name "Ventas" give
                ' "42_Ventas".
                LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.Save2ExcelFile(dt, CLS_Report.ReportPath, String.Format("{0}_{1}", Me.ReportConfiguration.Id, Me.ReportConfiguration.Name))
            End If
        Catch ex As Exception
            ' Errors are shown and not rethrown, so the data load continues and CheckForLinkedXLS
            ' still runs.
            MessageBox.Show(String.Format("GenerateExcelFile: {0}", ex.Message))
        End Try

    End Sub

    '[14/11/2017] Revisa que exista xls vinculado a ese reporte
    Private Sub CheckForLinkedXLS()
        Try
            ReportBAL = New CLS_ReportBAL
            ReportBAL.ConnectionString = CONFIG.SystemConnectionString
            Dim fileName As String = ReportBAL.GetPublishedXLSFile(ReportConfiguration.Id)

            'Se activa porque encontró uno
            FormattedExcelBarButtonItem.Enabled = Not String.IsNullOrEmpty(fileName)

        Catch ex As Exception
            ' The message prefix names another form and not this one.
            MessageBox.Show(String.Format("RR100013.CheckForLinkedXLS: {0}", ex.Message))
        End Try
    End Sub


#End Region

#Region "Metodos Publicos"

    ''' <summary>
    ''' Carga el reporte en la grilla
    ''' </summary>
    ''' <history>
    ''' 18/Oct/2008      Creado
    ''' 23/06/2010       Modificación, validaciones de despliegue de reporte en multiple y tabla sql.
    ''' 09/09/2010       Modificación, envio de variables de sesion.
    ''' 01/Agosto/2011   Quitar el indicador de máximo 1000 filas en el módulo de forms
    ''' {16/Dic/2011} obtener el archivo XLS que se asigno al Reporte.
    ''' </history>
    Public Sub LoadReport()
        Try

            ' A new CLS_ReportBAL with the system connection is created on every load.
            ' LoadReportData uses this instance.
            ReportBAL = New CLS_ReportBAL
            ReportBAL.ConnectionString = CONFIG.SystemConnectionString


            ' A custom report loads nothing here, so the grid stays empty and ReportQuestions
            ' stays unassigned.
            If Not Me.IsCustomReport Then

                ' Leer las preguntas asignadas al reporte
                Dim strUserName As String = ""

                ' With no configuration the user is told and the form closes. Load then continues
                ' into LoadNumericalTotals on an empty grid.
                If Not Me.ReportConfiguration Is Nothing Then
                    With Me.ReportConfiguration
                        ' This replaces the assembly-name title set in Load with the report name
                        ' in upper case.
                        Me.Text = .Name.Trim.ToUpper
                        Me.ReportGridView.ViewCaption = .Name.Trim
                        Me.ReportRibbonPage.Text = .Name.Trim
                        Me.SetProgramMessage("Se cargan los filtros predefinidos en el origen de datos del cubo.")
                        ' The questions are kept so Refresh can ask them again. They are read
                        ' before the data so the current ReportAnswers are used.
                        Me.ReportQuestions = ReportBAL.GetReportVariables(Me.ReportConfiguration.Id)
                        ' Answers given to the constructor, when the caller asked none, answer the
                        ' questions in their order.
                        If Me.ReportAnswers Is Nothing AndAlso Me.ParameterAnswers IsNot Nothing Then
                            Me.FilterBarXtraUserControl1.LoadReportQuestions(Me.ReportQuestions, Me.ParameterAnswers)
                            Me.ReportAnswers = Me.FilterBarXtraUserControl1.GetReportAnswers()
                        End If

                        Me.LoadReportData()

                    End With
                Else

                    MessageBox.Show("No recibí el parámetro de reporte a desplegar.")
                    Me.Close()

                End If
            End If


        Catch ex As System.Exception
            MessageBox.Show(String.Format("LoadReport: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Carga el reporte en la grilla
    ''' </summary>
    ''' <history>
    ''' 18/Oct/2008      Creado
    ''' 15/Feb/2011  Barra de filtrado
    ''' </history>
    Private Sub LoadReportData()
        Try
            ' ReportConfiguration must not be Nothing here. LoadReport checks it, but the filter
            ' bar path calls this method directly.
            With ReportConfiguration

                'Asignamos el origen de datos a la grilla
                Dim bStoredProc As Boolean = True

                'Mostramos el estado del proceso
                If SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.SetWaitFormDescription("Cargando los datos del reporte...")
                End If

                ' StoredProcedure takes precedence. SQLStatement is used only when no procedure is
                ' configured.
                If Not String.IsNullOrEmpty(.StoredProcedure) Then
                    'Obtenemos los datos del reporte desde el stored procedure

                    If bStoredProc Then
                        ' PopulateColumns recreates the grid columns from the new source, so
                        ' editors, summaries and formats set on the old columns do not carry over.
                        Me.ReportGridControl.DataSource = ReportBAL.GetReportTableFromStoredProcedure(Me.ReportConfiguration, Me.ReportAnswers)
                        'Inicializamos el grid
                        Me.ReportGridView.PopulateColumns()
                    End If

                ElseIf Not String.IsNullOrEmpty(.SQLStatement) Then
                    'Obtenemos los datos del reporte desde el statement SQL

                    If bStoredProc Then
                        Me.ReportGridControl.DataSource = ReportBAL.GetReportTable(Me.ReportConfiguration.SQLStatement, Me.ReportAnswers)
                        'Inicializamos el grid
                        Me.ReportGridView.PopulateColumns()
                    End If

                Else
                    ' With neither source configured the form closes. Exit Sub also skips the
                    ' column fitting after the Try block.
                    MessageBox.Show("No es posible ejecutar este reporte.")
                    Me.Close()
                    Exit Sub

                End If

                'Ajustamos el ancho de las columnas
                Me.ReportGridView.BestFitColumns()

                'memos
                'ajustar alto de renglon al memo (para textos largos)
                Me.ReportGridView.OptionsView.RowAutoHeight = True
                'Recorremos las columnas del grid para asignarles un editor memo de solo lectura con ajuste de altura
                For Each dc As DevExpress.XtraGrid.Columns.GridColumn In ReportGridView.Columns
                    ' Editors are re-assigned here because PopulateColumns replaced the columns.
                    ' Each load registers one new editor per column.
                    Dim memo As New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
                    memo.ReadOnly = True
                    memo.AutoHeight = True
                    memo.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
                    memo.WordWrap = True
                    ReportGridView.GridControl.RepositoryItems.Add(memo)
                    ' Columns are looked up by FieldName, which PopulateColumns sets from the
                    ' DataTable column names.
                    ReportGridView.Columns(dc.FieldName).ColumnEdit = memo
                Next

                ' The XML copy and the XLS copy below are written on every data load, including
                ' each filter bar search.
                If .GenerateXml Then
                    If Not Me.ReportGridControl.DataSource Is Nothing Then
                        ' Spaces in the report name become underscores, for example "Ventas
                        ' Mensuales" gives "Ventas_Mensuales".
                        ReportBAL.CreateXMLFileData(Me.ReportGridControl.DataSource, Replace(.Name, " ", "_"))
                    End If
                End If

                'Asignamos el grid de datos a un archivo excel que se almacenará en la carpeta de Notificaciones automáticas
                Me.GenerateExcelFile()

                'Revisa que exista xls vinculado a ese reporte
                Me.CheckForLinkedXLS()

            End With
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try

        'Ajustamos el ancho de las columnas despues de generar el excel
        Me.ReportGridView.OptionsView.ColumnAutoWidth = False
        ' This runs after the Try block, so columns are fitted even when the load failed, but not
        ' after the Exit Sub in the no-source branch.
        Me.ReportGridView.BestFitColumns()

    End Sub

    ''' <summary>
    ''' Carga los totales de las columnas numericas
    ''' </summary>
    ''' <history>
    ''' {22/Sep/2008} Creado
    ''' </history>
    Private Sub LoadNumericalTotals()
        ' This adds a group sum and a footer sum to each numeric column. It never removes existing
        ' items, so a second call would add duplicate sums.
        Dim ReportTable As DataTable

        Try
            'Agregamos subtotales en las columnas numericas
            ReportTable = Me.ReportGridControl.DataSource

            If ReportTable IsNot Nothing AndAlso ReportTable.Columns.Count > 0 Then

                For Each dc As DataColumn In ReportTable.Columns

                    ' Only Double, Integer and Long get totals. Decimal, Single and Short columns
                    ' are left without a sum.
                    If GetType(Double).Equals(dc.DataType) OrElse GetType(Integer).Equals(dc.DataType) OrElse GetType(Long).Equals(dc.DataType) Then
                        Me.ReportGridView.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, dc.ColumnName, Me.ReportGridView.Columns(dc.ColumnName))
                        ' N2 shows two decimals with culture group separators, for example 1234.5
                        ' becomes "1,234.50" in en-US.
                        Me.ReportGridView.Columns(dc.ColumnName).Summary.Add(DevExpress.Data.SummaryItemType.Sum, dc.ColumnName, "{0:N2}")
                        Me.ReportGridView.Columns(dc.ColumnName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        ' The cell format matches the footer format, so cells and totals both show
                        ' two decimals.
                        Me.ReportGridView.Columns(dc.ColumnName).DisplayFormat.FormatString = "N2"
                    End If

                Next

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

#End Region

End Class
End Namespace
