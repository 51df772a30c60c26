' Shows rows from the reports of one semaphore configuration in a grid and lets the user act on
' the focused row or on the checked rows. On first activation the form loads the configuration
' through idConfigSemaforo and fills the grid through LoadData. It then adds numeric totals, hides
' key columns, loads the schedule configuration and builds extra process buttons from stored
' button records. The green, yellow, red and all-records buttons reload the grid from a different
' report id. ReportBAL, ReportInfo and ReportAnswers are kept so that RefreshData can rerun the
' last report after a process runs. Most handlers share bEnableEvents as a guard: they do their
' work only while it is True, set it False while working and set it back to True in Finally.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraBars

Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.WinForms.Common

Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.MINETRA.WinForms.Common.Forms

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook.Forms
''' <summary>
''' Data moves one way through the form: SemaforoConfig picks a report id, LoadData turns it into
''' dtPrincipal, and the process buttons check parameter names against dtPrincipal's columns and
''' take their values from the checked or focused rows.
''' </summary>
Public Class xEBC920010

#Region "Private objects"

    ''' <summary>
    ''' Objeto para la capa de negocios del reporte
    ''' </summary>
    ''' <remarks></remarks>
    Private ReportBAL As CLS_ReportBAL

    ''' <summary>
    ''' Objeto que define al reporte del semáforo
    ''' </summary>
    ''' <remarks></remarks>
    Private ReportInfo As CLS_ReportInfo

    ''' <summary>
    ''' Objeto que almacena las respuestas requeridas por el reporte
    ''' </summary>
    ''' <remarks></remarks>
    Private ReportAnswers As Hashtable

    ''' <summary>
    ''' The table bound to the grid. LoadData and RefreshData set it, and it is Nothing after a
    ''' cancelled report. ProcessesButtonItem_ItemClick uses its columns to decide which parameter
    ''' names are real fields.
    ''' </summary>
    Private dtPrincipal As DataTable

#End Region

#Region "Private constants"

    ''' <summary>
    ''' Constante que almacena la descripción del programa en su respectiva tabla de configuración
    ''' </summary>
    ''' <remarks></remarks>
    Private Const ProgramName As String = "Semaforo"

    ''' <summary>
    ''' Constante que almacena la sección que se le atribuye al programa
    ''' en la tabla de Items de Menú
    ''' </summary>
    ''' <remarks></remarks>
    Private Const SectionName As String = "SemaforoPrincipal"

#End Region

#Region "Private members"

    ''' <summary>
    ''' Objeto donde se almacena el Id del Semáforo que general este reporte.
    ''' </summary>
    ''' <remarks></remarks>
    Dim SemaforoConfig As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SemaphoreConfigInfo

    ''' <summary>
    ''' Objeto que define la configuracion de la agenda
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_ScheduleConfigInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo

    ''' <summary>
    ''' Almacena la posicion del Registro seleccionado
    ''' </summary>
    ''' <remarks></remarks>
    Dim RegistroActual As Integer = 0

    ''' <summary>
    ''' Objeto que contiene la informacion de las notas a ingresar
    ''' </summary>
    ''' <remarks></remarks>
    Protected frmNotes As xEBN180021

    ''' <summary>
    ''' Objeto que permite seleccionar los registro seleccionados
    ''' </summary>
    ''' <remarks></remarks>
    Private TempGridCheckMarkSelection As GridCheckBoxRowSelector

    ''' <summary>
    ''' Variable que almacena el Id del Semaforo
    ''' </summary>
    ''' <remarks></remarks>
    Private m_idConfigSemaforo As Integer

#End Region

#Region "public properties"

   

#End Region


    ''' <summary>
    ''' Builds only the designer controls. All data loading waits for the first Activated event, so
    ''' idConfigSemaforo can be assigned after construction but must be set before the form is
    ''' shown.
    ''' </summary>
    Public Sub New()

        ' Llamada requerida por el Diseñador
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' Activated fires each time the form regains focus, so the bStart check clears the flag first
    ''' and lets the loading body run only on the activation that finds it True.
    ''' </summary>
    Private Sub xEBC_Semaforo_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If bStart Then
            bStart = False
            If bEnableEvents Then
                Try
                    ' Shows the form before the slow loads below, so the window is on screen while
                    ' the wait cursor and status messages are displayed.
                    MyBase.Show()

                    ' Aqui insertamos el código para compartir la carga del formulario
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor

                    ' Mostramos el nombre del formulario en status bar
                    Me.FormNameBarStaticItem.Caption = Me.Name

                    ' SetProgramMessage updates the status text at each stage. The Finally block
                    ' clears it whether loading succeeds or fails.
                    SetProgramMessage("Carga la configuración del SemaforoConfig...")

                    Dim oSemaforoConfigBAL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SemaphoreConfigBAL
                    ' This replaces the default instance created at the field declaration. If the
                    ' business layer returns Nothing, the blocks below that check SemaforoConfig
                    ' are skipped and no report is loaded.
                    SemaforoConfig = oSemaforoConfigBAL.GetEntityObject(idConfigSemaforo)

                    ' The row selector is attached to the grid view here, once. Process buttons
                    ' later read its checked rows through SelectedCount and GetSelectedRow.
                    Me.TempGridCheckMarkSelection = New GridCheckBoxRowSelector(Me.ClientGridView)
                    Me.ClientGridView.ShowFindPanel()
                    Me.ClientGridView.OptionsView.ShowAutoFilterRow = True

                    ' The captions and the initial all-records report come from the configuration,
                    ' so both calls are made only when it was found.
                    If SemaforoConfig IsNot Nothing Then
                        Me.LoadButtons()
                        Me.LoadData(SemaforoConfig.PrincipalReportId, "< TODOS > " & SemaforoConfig.Description)
                    End If
                    ' These three calls run after LoadData because the totals and the column
                    ' filtering read the grid's current DataSource and columns. When no report was
                    ' loaded, FilterColumns may find no columns and shows its own message.
                    Me.LoadNumericalTotals()
                    Me.FilterColumns()
                    Me.LoadScheduleConfiguration()

                    ' LoadAdditionalProcess also hides the group itself when no buttons exist. If
                    ' it throws, it falls into its Catch and ends without a Return, so the
                    ' function gives False and the group is hidden here.
                    If Not LoadAdditionalProcess() Then
                        Me.ProcessesRibbonPageGroup.Visible = False
                    End If

                    If SemaforoConfig IsNot Nothing Then
                        ' The follow-up group is shown only when the configuration uses a
                        ' schedule. Its buttons stay hidden unless the schedule record below turns
                        ' one set of them on.
                        If SemaforoConfig.UsarAgenda = True Then
                            Me.FollowUpRibbonPageGroup.Visible = True

                            Dim ScheduleId = SemaforoConfig.ScheduleId
                            ' A second schedule record is fetched here only to decide which
                            ' buttons to show. The record that the dialogs use is the one stored
                            ' in m_ScheduleConfigInfo by LoadScheduleConfiguration.
                            If (ScheduleId > 0) Then

                                Dim oScheduleConfigBAL2 As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleConfigBAL
                                Dim ScheduleConfigInfo2 As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo
                                ScheduleConfigInfo2 = oScheduleConfigBAL2.GetScheduleConfig(ScheduleId)

                                If ScheduleConfigInfo2 IsNot Nothing Then
                                    'evaluamos si lleva agenda avanzada o no
                                    If (ScheduleConfigInfo2.EsAvanzada = "S") Then
                                        'si lleva agenda avanzada hacemos visibles las de agendas avanzada
                                        Me.AgendaAvaCalendarizarBarButtonItem.Visibility = BarItemVisibility.Always
                                        Me.AgendaAvaVerBarButtonItem.Visibility = BarItemVisibility.Always
                                        Me.AgendaAvaHistorialBarButtonItem.Visibility = BarItemVisibility.Always
                                    End If

                                    ' EsAvanzada picks one of the two button sets: "S" shows the
                                    ' three advanced buttons, while "N" or an empty value shows
                                    ' the three normal ones. Any other value shows neither set.
                                    If (ScheduleConfigInfo2.EsAvanzada = "N") Or (ScheduleConfigInfo2.EsAvanzada = "") Then
                                        'si lleva agenda normal hacemos visibles las de agendas normales
                                        Me.RegisterCallBarButtonItem.Visibility = BarItemVisibility.Always
                                        Me.FollowUpBarButtonItem.Visibility = BarItemVisibility.Always
                                        Me.FollowUpHistoryBarButtonItem.Visibility = BarItemVisibility.Always
                                    End If

                                End If

                            End If
                        End If
                    End If

                Catch ex As Exception
                    ' Any exception during loading ends the rest of the sequence. Buttons and
                    ' totals that had not been set up yet stay as they were, and the Finally block
                    ' still restores the cursor and the event guard.
                    MessageBox.Show(String.Format("xCRC100011_Activated: {0}", ex.Message))
                Finally
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    Me.bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the register-call dialog modally for the client of the focused row. It passes the
    ''' form's stored schedule configuration, the current user and the client's trade name.
    ''' </summary>
    Private Sub RegisterCallBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RegisterCallBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                ' Aqui insertamos el código para compartir la carga del formulario
                bEnableEvents = False

                Me.Cursor = Cursors.WaitCursor

                ' Nothing happens without a data source or when no row is focused.
                ' GetFocusedDataSourceRowIndex is negative in both of those cases, and also when a
                ' group row has focus.
                If ClientGridControl.DataSource IsNot Nothing Then
                    If Me.ClientGridView.GetFocusedDataSourceRowIndex() >= 0 Then
                        ' IIf evaluates both branches and returns Object, which is then converted
                        ' to Integer. An empty cell gives 0, "15" gives 15, and non-numeric text
                        ' fails the conversion and ends up in the Catch. A cell with no value at
                        ' all fails at ToString in the same way.
                        Dim ClientId As Integer = IIf(Me.ClientGridView.GetFocusedRowCellValue("IDCLIENTE").ToString.Trim = "", 0, Me.ClientGridView.GetFocusedRowCellValue("IDCLIENTE").ToString.Trim)

                        ' A value of 0 means the row has no client link. The user is told so and
                        ' no dialog opens.
                        If ClientId = 0 Then
                            MessageBox.Show("Esta Cuenta no está relacionada a ningún Cliente, del catálogo de Clientes.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            ' Using disposes the dialog after ShowDialog returns, so each click
                            ' builds a fresh instance.
                            Using RegisterCallForm As New LORVAVEX.MINETRA.WinForms.Schedule.Forms.xSCC150011
                                With RegisterCallForm
                                    .InitialScheduleConfiguration = Me.m_ScheduleConfigInfo
                                    .UserId = gUsuario.ID
                                    .HelpId1 = CInt(Me.ClientGridView.GetFocusedRowCellValue("IDCLIENTE"))
                                    .Help1Answer = CStr(Me.ClientGridView.GetFocusedRowCellValue("NombreComercial"))
                                    .ShowDialog()
                                End With
                            End Using
                        End If
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("RegisterCallBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the follow-up entry dialog for the focused row's client. The client id, converted
    ''' again with CInt, is the only row value it passes, and it goes in through Help1Answer.
    ''' </summary>
    Private Sub AddFollowUpBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FollowUpBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                ' Aqui insertamos el código para compartir la carga del formulario
                bEnableEvents = False

                Me.Cursor = Cursors.WaitCursor

                If ClientGridControl.DataSource IsNot Nothing Then
                    If Me.ClientGridView.GetFocusedDataSourceRowIndex() >= 0 Then
                        Dim ClientId As Integer = IIf(Me.ClientGridView.GetFocusedRowCellValue("IDCLIENTE").ToString.Trim = "", 0, Me.ClientGridView.GetFocusedRowCellValue("IDCLIENTE").ToString.Trim)

                        If ClientId = 0 Then
                            MessageBox.Show("Esta Cuenta no está relacionada a ningún Cliente, del catálogo de Clientes.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            Using SchedulePointsForm As New LORVAVEX.MINETRA.WinForms.Schedule.Forms.xSCC140011
                                With SchedulePointsForm
                                    .InitialScheduleConfiguration = Me.m_ScheduleConfigInfo
                                    .UserId = gUsuario.ID
                                    .Help1Answer = CInt(Me.ClientGridView.GetFocusedRowCellValue("IDCLIENTE"))
                                    .ShowDialog()
                                End With
                            End Using
                        End If
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("AddFollowUpBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the follow-up history dialog for the focused row's client, filtered to records with
    ''' that client id.
    ''' </summary>
    Private Sub FollowUpHistoryBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FollowUpHistoryBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                ' Aqui insertamos el código para compartir la carga del formulario
                bEnableEvents = False

                Me.Cursor = Cursors.WaitCursor

                If ClientGridControl.DataSource IsNot Nothing Then
                    If Me.ClientGridView.GetFocusedDataSourceRowIndex() >= 0 Then

                        Dim ClientId As Integer = IIf(Me.ClientGridView.GetFocusedRowCellValue("IDCLIENTE").ToString.Trim = "", 0, Me.ClientGridView.GetFocusedRowCellValue("IDCLIENTE").ToString.Trim)

                        If ClientId = 0 Then
                            MessageBox.Show("Esta Cuenta no está relacionada a ningún Cliente, del catálogo de Clientes.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            Using FollowUpHistoryForm As New LORVAVEX.MINETRA.WinForms.Schedule.Forms.xSCC100011
                                With FollowUpHistoryForm
                                    .InitialScheduleConfiguration = Me.m_ScheduleConfigInfo
                                    ' The filter text is built from the raw cell value. For
                                    ' example, client 15 gives "idhelp1 = 15".
                                    .DesiredFilter = String.Format("idhelp1 = {0}", Me.ClientGridView.GetFocusedRowCellValue("IDCLIENTE"))
                                    .GridTitle = "Historial de Seguimientos "
                                    ' The title gets the trade name appended only when the cell
                                    ' returns a value. For example, a trade name of "Norte" gives
                                    ' "Historial de Seguimientos a Norte".
                                    If Me.ClientGridView.GetFocusedRowCellValue("NombreComercial") IsNot Nothing Then
                                        .GridTitle &= String.Format("a {0}", Me.ClientGridView.GetFocusedRowCellValue("NombreComercial"))
                                    End If
                                    .ShowDialog()
                                End With
                            End Using
                        End If

                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("FollowUpHistoryBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Exports the grid to an Excel file and opens it. Nothing is written when no data is bound or
    ''' when the current filter leaves zero visible rows, because RowCount counts the rows the view
    ''' shows.
    ''' </summary>
    Private Sub ExcelExportBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                ' Aqui insertamos el código para compartir la carga del formulario
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If ClientGridControl.DataSource IsNot Nothing AndAlso ClientGridView.RowCount > 0 Then

                    SetProgramMessage("Generando el archivo de excel...")

                    CLS_Excel.ExportAndOpenExcelFile(ClientGridControl)

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("ExcelExportBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the grid's own print preview of the rows in their current view state. The event guard
    ''' and wait cursor are set before the Try and cleared in Finally.
    ''' </summary>
    Private Sub PrintPreviewBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")
                ClientGridControl.ShowPrintPreview()

            Catch ex As Exception
                MessageBox.Show(String.Format("PrintPreviewBarLargeButtonItem_ItemClick: {0}", ex.Message))

            Finally
                SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for every process button created in LoadAdditionalProcess. It has no Handles
    ''' clause and is wired with AddHandler there, and it finds its configuration through the
    ''' clicked item's Tag.
    ''' </summary>
    Private Sub ProcessesButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try

                ' Saves the focused row handle so that RefreshData can put focus back on the same
                ' position after the process reloads the data.
                RegistroActual = Me.ClientGridView.FocusedRowHandle

                If SemaforoConfig IsNot Nothing Then

                    '*************************************************************************************************
                    Dim ButtonItem As DevExpress.XtraBars.BarButtonItem = CType(e.Item, DevExpress.XtraBars.BarButtonItem)

                    ' Tag was set to the CLS_ButtonInfo record when the button was built, so this
                    ' cast always finds the record that the button came from.
                    Dim ButtonInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo = CType(ButtonItem.Tag, LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo)

                    SetProgramMessage("Obteniendo la informacion de la empresa...")

                    ' This process path needs a focused data row. With no focused data row, no
                    ' parameters are built, no process runs and the click does nothing.
                    Dim SelectedRow0 As DataRow = ClientGridView.GetFocusedDataRow

                    If SelectedRow0 IsNot Nothing Then

                        SetProgramMessage("Cargando los parametros...")

                        ' ht collects the parameter name and value pairs that ExecuteProcess
                        ' receives. Hashtable.Add throws on a key that is already present, so a
                        ' repeated name, whether within one block or across both blocks below,
                        ' ends in the Catch and the process does not run.
                        Dim ht As New Hashtable
                        Dim lstParams As String() = Nothing

                        'Se comprueba que el tipo de proceso sea EXE o Procedimiento
                        If ButtonInfo.ProcessType = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo.eType.SqlFile Or ButtonInfo.MinetraOptionType = LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement.SqlExec Then
                            ' ExeParameters is a space-separated list of column names. For
                            ' example, "IDCLIENTE &IDPOLIZA" gives two names, and a double space
                            ' gives an empty entry that the next check skips.
                            lstParams = ButtonInfo.ExeParameters.Trim.Split(New Char() {" "c})

                            If lstParams IsNot Nothing AndAlso lstParams.Count > 0 Then
                                For Each header As String In lstParams
                                    If Not String.IsNullOrEmpty(header) Then
                                        ' An "&" in the name only changes the key stored in ht,
                                        ' which keeps the "&" prefix. In both cases the value is
                                        ' built from every checked row.
                                        Dim bPickAllValues As Boolean = (InStr(header, "&") > 0)
                                        'Eliminamos el posible caracter de concatenar datos del valor del parámetro
                                        header = header.Replace("&", "")

                                        ' Names that are not columns of the current table are
                                        ' dropped without any message. The lookup reads
                                        ' dtPrincipal, so it needs a loaded report.
                                        If Not String.IsNullOrEmpty(header) AndAlso dtPrincipal.Columns.Contains(header) Then
                                            Dim ParamValue As String = ""

                                            ' Values from all checked rows are joined with commas
                                            ' in selection order, and DBNull cells are skipped.
                                            ' For example, checked rows with IDCLIENTE 10, null
                                            ' and 12 give "10,12". With no rows checked, the value
                                            ' is an empty string.
                                            For j As Integer = 0 To TempGridCheckMarkSelection.SelectedCount - 1
                                                Dim SelectedRow As DataRowView = CType(TempGridCheckMarkSelection.GetSelectedRow(j), DataRowView)
                                                If Not String.IsNullOrEmpty(header) AndAlso SelectedRow IsNot Nothing Then
                                                    If SelectedRow.Row.Table.Columns.Contains(header) Then
                                                        If Not IsDBNull(SelectedRow(header)) Then
                                                            ParamValue &= IIf(String.IsNullOrEmpty(ParamValue), _
                                                                              SelectedRow(header), _
                                                                              String.Format(",{0}", SelectedRow(header)))
                                                        End If
                                                    End If
                                                End If
                                            Next
                                            ' For the example list, ht ends up with "IDCLIENTE" →
                                            ' "10,12" and "&IDPOLIZA" → the joined policy ids.
                                            ht.Add(IIf(bPickAllValues, String.Format("&{0}", header), header), ParamValue)
                                        End If
                                    End If
                                Next
                            End If
                        End If

                        'Se comprueba que el tipo de proceso sea REPORTE + EXE
                        If ButtonInfo.ProcessType = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo.eType.ReportWithParameters And ButtonInfo.MinetraOptionType = LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement.ProcessBook Then
                            Dim lstPro As String() = Nothing
                            ' MinetraParameters holds entries separated by ";". Each entry is then
                            ' split on "=", and every piece is tested as a column name on its own.
                            lstPro = ButtonInfo.MinetraParameters.Trim.Split(New Char() {";"c})
                            For Each proc As String In lstPro
                                lstParams = proc.Trim.Split(New Char() {"="c})
                                If lstParams IsNot Nothing AndAlso lstParams.Count > 0 Then
                                    For Each header In lstParams
                                        If Not String.IsNullOrEmpty(header) Then
                                            Dim bPickAllValues As Boolean = (InStr(header, "&") > 0)
                                            'Eliminamos el posible caracter de concatenar datos del valor del parámetro
                                            header = header.Replace("&", "")
                                            ' Unlike the space-separated block, the value here
                                            ' comes only from the focused row SelectedRow0, not
                                            ' from the checked rows.
                                            If Not String.IsNullOrEmpty(header) AndAlso dtPrincipal.Columns.Contains(header) Then
                                                ' Without "&", the key is the column name. With "&",
                                                ' the key is the 14 characters starting at position
                                                ' 9 of the entry's first piece, because Mid is
                                                ' 1-based. For example, "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
                                                ' gives "IJKLMNOPQRSTUV", and a shorter piece gives
                                                ' whatever remains or an empty string.
                                                ht.Add(IIf(bPickAllValues, _
                                                           String.Format("{0}", Mid(lstParams(0), 9, 14)), _
                                                           header), SelectedRow0(header))
                                            End If
                                        End If
                                    Next
                                End If
                            Next
                        End If

                        Dim oProcess As New CLS_Process
                        oProcess.ExecuteProcess(ButtonInfo, ht)
                        ' DoEvents lets the form repaint after the process call returns and before
                        ' the optional reload.
                        System.Windows.Forms.Application.DoEvents()

                        Dim ButtonItem1 As DevExpress.XtraBars.BarButtonItem = CType(e.Item, DevExpress.XtraBars.BarButtonItem)
                        ' AllowAllUp carries the button record's UpdateAfterExecution flag, set in
                        ' LoadAdditionalProcess. When it is True, the report is rerun so the grid
                        ' shows changes that the process made.
                        If ButtonItem1.AllowAllUp Then
                            Me.RefreshData()
                        End If

                    End If
                Else
                    ' Reached only when the semaphore configuration was not found at activation.
                    ' The message shows the id that was requested.
                    MessageBox.Show("No se encontró la Configuración de Integrador# " & idConfigSemaforo)
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("Process_ItemClick: {0}", ex.Message), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens a note form for the focused row's client and saves the note when the form returns OK.
    ''' Unlike the other row actions, this handler does not check bEnableEvents before it starts,
    ''' although its Finally still sets the flag to True.
    ''' </summary>
    Private Sub NotesBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles NotesBarButtonItem.ItemClick
        Try
            If ClientGridControl.DataSource IsNot Nothing Then
                If Me.ClientGridView.GetFocusedDataSourceRowIndex() >= 0 Then
                    SetProgramMessage("Ejecutando el formulario para agregar una nota...")
                    Dim ClientId As Integer = IIf(Me.ClientGridView.GetFocusedRowCellValue("IDCLIENTE").ToString.Trim = "", 0, Me.ClientGridView.GetFocusedRowCellValue("IDCLIENTE").ToString.Trim)
                    ' "eClient" is passed to the note form as its table argument together with the
                    ' client id.
                    Dim Table As String = "eClient"
                    If ClientId = 0 Then
                        MessageBox.Show("Esta Cuenta no está relacionada a ningún Cliente, del Catálogo Principal de Clientes.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        ' A note form is built when none exists or when the last one was
                        ' cancelled, and a cancelled form is disposed first. A form closed with
                        ' any other result is shown again as it is.
                        If frmNotes Is Nothing OrElse frmNotes.DialogResult = Windows.Forms.DialogResult.Cancel Then
                            If frmNotes IsNot Nothing Then frmNotes.Dispose()
                            frmNotes = New xEBN180021(Table, ClientId)
                        End If

                        frmNotes.ShowDialog(Me)
                        If frmNotes IsNot Nothing AndAlso frmNotes.DialogResult = Windows.Forms.DialogResult.OK Then
                            Me.Cursor = Cursors.WaitCursor
                            ' Num_Doc is set to the current client id just before saving, so the
                            ' note is saved under this client even when the form instance was
                            ' reused.
                            frmNotes.Num_Doc = ClientId
                            frmNotes.SaveNote()
                            frmNotes.Dispose()
                            ' After a saved note the form is disposed and cleared, so the next
                            ' click always starts with a new form.
                            frmNotes = Nothing
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        Finally
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
            Me.bEnableEvents = True
        End Try
    End Sub

#Region "'Controls Event'"
    ''' <summary>
    ''' Every change of the view editor runs only the Finally block, which clears the status text,
    ''' sets bEnableEvents to True and restores the default cursor.
    ''' </summary>
    Private Sub ViewBarEditItem_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewBarEditItem.EditValueChanged
        Try

        Catch ex As Exception
            MessageBox.Show(String.Format("ViewBarEditItem_EditValueChanged: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            Me.bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The find panel and the auto-filter row are switched together, based only on whether the find
    ''' panel is visible. Activation shows both, so the first click hides both.
    ''' </summary>
    Private Sub FilterBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FilterBarButtonItem.ItemClick
        If Me.ClientGridView.IsFindPanelVisible Then
            Me.ClientGridView.HideFindPanel()
            Me.ClientGridView.OptionsView.ShowAutoFilterRow = False
        Else
            Me.ClientGridView.ShowFindPanel()
            Me.ClientGridView.OptionsView.ShowAutoFilterRow = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Sets the four filter button captions from the loaded configuration. It is called only when
    ''' SemaforoConfig exists, and any failure shows a message without stopping activation.
    ''' </summary>
    Private Sub LoadButtons()
        Try
            SetProgramMessage("Cargando la configuración del Semáforo...")

            TodosBarButtonItem.Caption = "Todos los Registros"
            GreenBarButtonItem.Caption = SemaforoConfig.DescriptionGreen
            YellowBarButtonItem.Caption = SemaforoConfig.DescriptionYellow
            RedBarButtonItem.Caption = SemaforoConfig.DescriptionRed

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Carga los datos de la fuente seleccionada por el usuario
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadData(ByVal ReportId As Integer, ByVal Description As String)

        ' The cursor and status text are set before the Try, and DoEvents lets them show before
        ' the report query blocks the UI thread.
        Me.Cursor = Cursors.WaitCursor
        SetProgramMessage("Cargando los datos del Reporte seleccionado.")
        Application.DoEvents()
        Try
            ' The business object is created on first use and kept, because RefreshData calls it
            ' again without a check.
            If ReportBAL Is Nothing Then
                ReportBAL = New CLS_ReportBAL
            End If

            ReportInfo = ReportBAL.GetReport(ReportId)

            Dim lstReportsVariables = ReportBAL.GetReportVariables(ReportId)

            Dim bValid As Boolean = True
            Dim lstParameters As ArrayList = Nothing
            ' LoadReportAnswers receives the form and the report's variables. When bValid is False
            ' after the call, the branch below treats the report as cancelled.
            ReportAnswers = CLS_Report.LoadReportAnswers(Me, lstReportsVariables, lstParameters, bValid)

            If bValid Then
                ' dtPrincipal, ReportInfo and ReportAnswers now describe the current report. Later
                ' process runs and RefreshData all read this same set.
                dtPrincipal = ReportBAL.GetReportTableFromStoredProcedure(ReportInfo, ReportAnswers)

                Me.ClientGridControl.DataSource = dtPrincipal
                Me.ClientGridView.BestFitColumns()
                ' The caption starts with the description and the row count. For example, a table
                ' of 25 rows gives "<VERDE> Vigentes (25 registros)".
                Me.ClientGridView.ViewCaption = Description & " (" & dtPrincipal.Rows.Count.ToString.Trim & " registros)"
                ' Agregamos las respuestas de los prompts al caption del reporte
                If ReportAnswers IsNot Nothing AndAlso ReportAnswers.Count > 0 Then
                    ' Each answer is appended as " | prompt: value". The key is matched to a
                    ' report variable's FilterName without regard to case; when no variable
                    ' matches, the prompt is empty and the caption shows " | : value".
                    For Each Key In ReportAnswers.Keys
                        Dim FilterName As String = ""
                        ' Verificamos las preguntas del reporte
                        For Each repVar In lstReportsVariables
                            If String.Compare(repVar.FilterName, Key.ToString, True) = 0 Then
                                FilterName = repVar.FilterPrompt
                                Exit For
                            End If
                        Next

                        Dim Value As String = CStr(ReportAnswers(Key))
                        ' Any value that parses as a date is shown as a short date, which drops
                        ' the time part. Other values are shown unchanged.
                        If IsDate(Value) Then
                            Value = CDate(Value).ToShortDateString()
                        End If
                        Me.ClientGridView.ViewCaption &= String.Format(" | {0}: {1}", FilterName, Value)
                    Next
                End If
                SetProgramMessage("Reporte seleccionado listo.")
            Else
                ' A cancelled report unbinds the grid and clears dtPrincipal. Process buttons then
                ' cannot match any column until a report loads again.
                dtPrincipal = Nothing
                Me.ClientGridControl.DataSource = dtPrincipal
                Me.ClientGridView.ViewCaption = "Reporte cancelado"
                SetProgramMessage("Reporte cancelado")
            End If

            ' The cursor is restored on both the success path and the Catch path. An exception
            ' here leaves the previous dtPrincipal and grid binding in place when it is raised
            ' before they are replaced.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    '''  Actualiza la información mostrada en la forma una vez que se ha
    ''' hecho alguna modificación.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshData()
        ' Reruns the stored report with the same answers and does not prompt again. It needs
        ' LoadData to have set ReportBAL and ReportInfo first.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Try
            'actualizamos el datatable
            dtPrincipal = ReportBAL.GetReportTableFromStoredProcedure(ReportInfo, ReportAnswers)

            'refrescamos el grid
            Me.ClientGridControl.DataSource = dtPrincipal
            ' Focus goes back to the handle saved before the process ran. That is the same
            ' position in the grid, which holds the same record only if the new data keeps the
            ' same order.
            Me.ClientGridView.FocusedRowHandle = Me.RegistroActual
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show("RefreshData: " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Agrega totales (subtotales, totales generales) a los campos 
    ''' numéricos que puede tener el Grid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadNumericalTotals()
        Try
            ' The grid reads only the bound table's column types. Double, Integer and Long columns
            ' get a sum, and other numeric types such as Decimal are not summed.
            Dim dt As DataTable = CType(Me.ClientGridControl.DataSource, DataTable)
            If dt IsNot Nothing AndAlso dt.Columns.Count > 0 Then
                For Each column As DataColumn In dt.Columns
                    If (GetType(Double).Equals(column.DataType) OrElse GetType(Integer).Equals(column.DataType)) OrElse GetType(Long).Equals(column.DataType) Then
                        ' Each numeric column gets a group sum, a footer sum and an "N2" display
                        ' format. For example, 1234.5 is shown as 1,234.50 under the current
                        ' culture's separators.
                        Me.ClientGridView.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, column.ColumnName, Me.ClientGridView.Columns(column.ColumnName), "{0:N2}")
                        Me.ClientGridView.Columns(column.ColumnName).Summary.Add(DevExpress.Data.SummaryItemType.Sum, column.ColumnName, "{0:N2}")
                        Me.ClientGridView.Columns(column.ColumnName).DisplayFormat.FormatType = FormatType.Numeric
                        Me.ClientGridView.Columns(column.ColumnName).DisplayFormat.FormatString = "N2"
                    End If
                Next
            End If

        Catch ex As Exception
            MessageBox.Show("LoadNumericalTotals: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Controla las columnas del book principal que deben ser visibles
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FilterColumns()
        Try
            Dim lastColumn As Integer
            If Me.ClientGridView.Columns.Count > 0 Then
                ' Every column gets a "contains" auto-filter, so typing "12" in the filter row
                ' matches "112" and "1200" as well.
                lastColumn = Convert.ToInt32(Me.ClientGridView.Columns.Count)
                For column As Integer = 0 To lastColumn - 1
                    Me.ClientGridView.Columns(column).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
                    ' These key and helper columns stay in the bound table for the row actions and
                    ' process parameters, but they are hidden from view.
                    If Me.ClientGridView.Columns(column).FieldName = "DIAS_VENCIDOS" Or Me.ClientGridView.Columns(column).FieldName = "IDCLIENTE" _
                    Or Me.ClientGridView.Columns(column).FieldName = "IDPOLIZA" Or Me.ClientGridView.Columns(column).FieldName = "IDFACTURA" Or Me.ClientGridView.Columns(column).FieldName = "MONEDA" _
                    Or Me.ClientGridView.Columns(column).FieldName = "PARIDAD" Or Me.ClientGridView.Columns(column).FieldName = "TABLENAME_" Or Me.ClientGridView.Columns(column).FieldName = "FECHACORTE" Then
                        Me.ClientGridView.Columns(column).Visible = False
                    End If
                Next
            Else
                ' An empty column set means no report was bound, so the user is told that the main
                ' book or its default subset is not configured.
                MessageBox.Show("No se ha configurado el Book Principal o el Subconjunto Default.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the schedule configuration once and keeps it for the register-call, follow-up and
    ''' history dialogs. Later calls do nothing while a value is stored.
    ''' </summary>
    Private Sub LoadScheduleConfiguration()

        If Me.m_ScheduleConfigInfo Is Nothing Then

            Dim oScheduleConfigBAL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleConfigBAL
            If Me.SemaforoConfig IsNot Nothing AndAlso Me.SemaforoConfig.ScheduleId > 0 Then
                ' A positive ScheduleId selects the semaphore's own schedule. Otherwise, including
                ' when the configuration is missing, the lookup uses the "iAgendaSistema" key.
                Me.m_ScheduleConfigInfo = oScheduleConfigBAL.GetScheduleConfig(Me.SemaforoConfig.ScheduleId)
            Else
                Me.m_ScheduleConfigInfo = oScheduleConfigBAL.GetScheduleConfig("iAgendaSistema")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds one ribbon button for each stored button record that matches this program, section
    ''' and configuration id. It returns True when the lookup gave at least one record.
    ''' </summary>
    Private Function LoadAdditionalProcess() As Boolean
        Try
            'Creamos el objeto de Busqueda de Botones
            Dim FilterButtonInfo As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo

            With FilterButtonInfo
                .ProgramName = ProgramName
                .ProgramSectionName = SectionName
                ' The filter combines the two constants with the current configuration id, so each
                ' semaphore configuration can have its own process buttons.
                .IdConfiguracion = idConfigSemaforo
            End With

            'Creamos el objeto de Reglas de Negocio para buscar los botones y lo ejecutamos para saber que botones debemos crear dinamicamente
            Dim ButtonBAL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_Button
            Dim ListButtons As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo) = ButtonBAL.FindBy(FilterButtonInfo)

            If ListButtons IsNot Nothing AndAlso ListButtons.Count > 0 Then

                Dim i As Integer = 0
                'Loop para crear dinamicamente los botones
                For Each bookButton As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo In ListButtons

                    ' Records that are Nothing or have an Id of 0 or less get no button, but they
                    ' still advance i.
                    If bookButton IsNot Nothing AndAlso bookButton.Id > 0 Then
                        ' The image count is saved before any image is added, so the code can tell
                        ' afterwards whether this button got an image.
                        Dim iImageCount As Integer = LargeImageCollection.Images.Count

                        'Tales como la imagen del boton
                        If Not System.IO.File.Exists(bookButton.IconPath) Then
                            Dim bIconFile As Byte() = ButtonBAL.DownloadIconImageFile(bookButton.Id)
                            If bIconFile IsNot Nothing AndAlso bIconFile.Length > 0 Then
                                LargeImageCollection.AddImage(System.Drawing.Image.FromStream(New System.IO.MemoryStream(bIconFile)))
                            End If
                        Else
                            LargeImageCollection.AddImage(System.Drawing.Image.FromFile(bookButton.IconPath))
                        End If

                        'Agregamos las propiedades, el texto del boton, y la imagen del boton.

                        Dim NewButton As New DevExpress.XtraBars.BarButtonItem

                        With NewButton
                            .Caption = bookButton.Prompt
                            .Description = bookButton.Description
                            ' Names follow i, which counts every record including the skipped
                            ' ones. For example, records that are valid, Id 0 and valid give
                            ' Button0 and Button2.
                            .Name = "Button" & i
                            ' When an image was added, the index is that last image. For example,
                            ' 5 images before and 6 after gives index 5. When no image was added,
                            ' the index is -1 and the button has no large image.
                            .LargeImageIndex = If(LargeImageCollection.Images.Count > iImageCount, LargeImageCollection.Images.Count - 1, -1)
                            .Tag = bookButton
                            ' AllowAllUp is used here to carry the refresh-after-run flag that
                            ' ProcessesButtonItem_ItemClick reads.
                            .AllowAllUp = bookButton.UpdateAfterExecution
                        End With
                        'Agregamos el boton al Grupo de Botones
                        ProcessesRibbonPageGroup.ItemLinks.Add(NewButton)
                        AddHandler NewButton.ItemClick, AddressOf ProcessesButtonItem_ItemClick

                    End If

                    i += 1
                Next
                ' True is returned even if every record was skipped, so the group stays visible
                ' with no buttons in that case.
                Return True
                'si no hay botones especificamos que el grupo no se ve y retornamos falso
            Else
                ProcessesRibbonPageGroup.Visible = False
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Id of the semaphore configuration shown by this form. Activation and LoadAdditionalProcess
    ''' read it, so it has to be set before the form is first activated.
    ''' </summary>
    Public Property idConfigSemaforo() As Integer
        Get
            Return m_idConfigSemaforo
        End Get
        Set(ByVal value As Integer)
            m_idConfigSemaforo = value
        End Set
    End Property

    ''' <summary>
    ''' The four colour handlers each run LoadData with a different report id and caption prefix.
    ''' They read SemaforoConfig without a Nothing check and have no Try, so they rely on the
    ''' configuration having loaded at activation.
    ''' </summary>
    Private Sub TodosBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles TodosBarButtonItem.ItemClick
        LoadData(SemaforoConfig.PrincipalReportId, "< TODOS > " & SemaforoConfig.Description)
    End Sub

    Private Sub GreenBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles GreenBarButtonItem.ItemClick
        LoadData(SemaforoConfig.ReportGreenId, "<VERDE> " & SemaforoConfig.DescriptionGreen)
    End Sub

    Private Sub YellowBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles YellowBarButtonItem.ItemClick
        LoadData(SemaforoConfig.ReportYellowId, "<AMARILLO> " & SemaforoConfig.DescriptionYellow)
    End Sub

    Private Sub RedBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles RedBarButtonItem.ItemClick
        LoadData(SemaforoConfig.ReportRedId, "<ROJO> " & SemaforoConfig.DescriptionRed)
    End Sub

    ''' <summary>
    ''' Starts the external agenda program with the "AA" flag for the focused row's client and
    ''' policy. This handler does not use the bEnableEvents guard.
    ''' </summary>
    Private Sub AgendaAvaCalendarizarBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles AgendaAvaCalendarizarBarButtonItem.ItemClick
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' These are converted the same way as in the dialog handlers: an empty cell gives 0
            ' and non-numeric text ends up in the Catch. IDPOLIZA must exist as a column, which
            ' FilterColumns hides but keeps.
            Dim ClientId As Integer = IIf(Me.ClientGridView.GetFocusedRowCellValue("IDCLIENTE").ToString.Trim = "", 0, Me.ClientGridView.GetFocusedRowCellValue("IDCLIENTE").ToString.Trim)
            Dim PolicyId As Integer = IIf(Me.ClientGridView.GetFocusedRowCellValue("IDPOLIZA").ToString.Trim = "", 0, Me.ClientGridView.GetFocusedRowCellValue("IDPOLIZA").ToString.Trim)

            ' The existence check uses the full path under the startup folder. The process start
            ' below uses the bare file name with the working directory set to that same folder.
            Dim pathEjecutableAgenda As String = String.Format("{0}\AgendaEXE.exe", Application.StartupPath)

            'validamos que exista la agenda con el nombre adecuado
            If (IO.File.Exists(pathEjecutableAgenda) = True) Then
                Dim myProcessAgenda As New System.Diagnostics.Process
                Dim myProcessStartInfoAgenda As New System.Diagnostics.ProcessStartInfo
                myProcessStartInfoAgenda.FileName = "AgendaEXE.exe"
                myProcessStartInfoAgenda.WorkingDirectory = Application.StartupPath
                'esta linea debe ir con todos los parametros posibles
                '   {[Usuario] [Clave] [Bandera] [Config]  [Id]   [IdAuxiliar] [PolEndosoId] [Este ultimo Id solo para los Reportes con Endoso]}
                '   {  "USR"    "Clave"         "X"   "14"  [14]             [2]          [1]
                'la bandera debe
                '       "A" si se va crear los seguimientos avanzados (Calendarizar)
                '       "AGENDA" si lo lanzamos desde el home
                '       "B" si se va ver los seguimientos avanzados  (Ejecutar)
                'Config(Id la configuracion de Agenda) 
                'Id del seguimiento si el reporte es tipo proceso libre 
                'IdAuxiliar Id de la poliza o la factura si el reporte es de poliza o faturas
                'Id de las polizas agrupadas

                '   {[Usuario] [Clave] [Bandera] [Config]  [Id]     [IdAuxiliar (Id de la factura)]  [PolEndosoId]}
                myProcessStartInfoAgenda.Arguments = String.Format("{0} {1} {2} {3} {4} {5} {6} ", _
                                                                   gUsuario.Iniciales, _
                                                                   gUsuario.Password, _
                                                                   "AA", _
                                                                   Me.SemaforoConfig.ScheduleId, _
                                                                   ClientId, _
                                                                   PolicyId, _
                                                                   "0")
                ' Arguments are joined with spaces in this order: initials, password, flag,
                ' schedule id, client id, policy id and a fixed "0". For example, schedule 14,
                ' client 15 and policy 0 end in "AA 14 15 0 0 ". A value that contains a space
                ' becomes more than one argument.
                myProcessAgenda.StartInfo = myProcessStartInfoAgenda
                ' Start only launches the program and does not wait for it. The form keeps running
                ' while the agenda program is open.
                myProcessAgenda.Start()
            Else
                MessageBox.Show("No encontre el ejecutable [AgendaEXE.exe]", _
                                "Informacion", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
            End If

            Me.Cursor = Cursors.Default
            Application.DoEvents()

        Catch ex As Exception
            MessageBox.Show("AgendaAvaCalendarizarBarButtonItem_ItemClick: " & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Starts the agenda program with the "AGENDA" flag, the schedule id and a fixed "1". It sends
    ''' no client or policy, so it does not need a focused row.
    ''' </summary>
    Private Sub AgendaAvaVerBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles AgendaAvaVerBarButtonItem.ItemClick
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Dim pathEjecutableAgenda As String = String.Format("{0}\AgendaEXE.exe", Application.StartupPath)

            'validamos que exista la agenda con el nombre adecuado
            If (IO.File.Exists(pathEjecutableAgenda) = True) Then
                Dim myProcessAgenda As New System.Diagnostics.Process
                Dim myProcessStartInfoAgenda As New System.Diagnostics.ProcessStartInfo
                myProcessStartInfoAgenda.FileName = "AgendaEXE.exe"
                myProcessStartInfoAgenda.WorkingDirectory = Application.StartupPath
                'esta linea debe ir con todos los parametros posibles
                '   {[Usuario] [Clave] [Bandera] [Config]  [Id]   [IdAuxiliar] [PolEndosoId] [Este ultimo Id solo para los Reportes con Endoso]}
                '   {  "USR"    "Clave"         "X"   "14"  [14]             [2]          [1]
                'la bandera debe
                '       "A" si se va crear los seguimientos avanzados (Calendarizar)
                '       "AGENDA" si lo lanzamos desde el home
                '       "B" si se va ver los seguimientos avanzados  (Ejecutar)
                'Config(Id la configuracion de Agenda) 
                'Id del seguimiento si el reporte es tipo proceso libre 
                'IdAuxiliar Id de la poliza o la factura si el reporte es de poliza o faturas
                'Id de las polizas agrupadas

                '   {[Usuario] [Clave] [Bandera] [Config]  [Id]     [IdAuxiliar (Id de la factura)]  [PolEndosoId]}
                myProcessStartInfoAgenda.Arguments = String.Format("{0} {1} {2} {3} {4}", _
                                                                   gUsuario.Iniciales, _
                                                                   gUsuario.Password, _
                                                                   "AGENDA", _
                                                                   Me.SemaforoConfig.ScheduleId, _
                                                                   "1")
                ' Only five arguments go here. For example, schedule 14 ends the argument line in
                ' "AGENDA 14 1", with no trailing space.
                myProcessAgenda.StartInfo = myProcessStartInfoAgenda
                myProcessAgenda.Start()
            Else
                MessageBox.Show("No encontre el ejecutable [AgendaEXE.exe]", _
                                "Informacion", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
            End If

            Me.Cursor = Cursors.Default
            Application.DoEvents()

        Catch ex As Exception
            MessageBox.Show("AgendaAvaVerBarButtonItem_ItemClick: " & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Starts the agenda program with the "BB" flag and the same seven arguments as the "AA"
    ''' handler, taking the client and policy from the focused row.
    ''' </summary>
    Private Sub AgendaAvaHistorialBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles AgendaAvaHistorialBarButtonItem.ItemClick
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Dim ClientId As Integer = IIf(Me.ClientGridView.GetFocusedRowCellValue("IDCLIENTE").ToString.Trim = "", 0, Me.ClientGridView.GetFocusedRowCellValue("IDCLIENTE").ToString.Trim)
            Dim PolicyId As Integer = IIf(Me.ClientGridView.GetFocusedRowCellValue("IDPOLIZA").ToString.Trim = "", 0, Me.ClientGridView.GetFocusedRowCellValue("IDPOLIZA").ToString.Trim)

            Dim pathEjecutableAgenda As String = String.Format("{0}\AgendaEXE.exe", Application.StartupPath)

            'validamos que exista la agenda con el nombre adecuado
            If (IO.File.Exists(pathEjecutableAgenda) = True) Then
                Dim myProcessAgenda As New System.Diagnostics.Process
                Dim myProcessStartInfoAgenda As New System.Diagnostics.ProcessStartInfo
                myProcessStartInfoAgenda.FileName = "AgendaEXE.exe"
                myProcessStartInfoAgenda.WorkingDirectory = Application.StartupPath
                'esta linea debe ir con todos los parametros posibles
                '   {[Usuario] [Clave] [Bandera] [Config]  [Id]   [IdAuxiliar] [PolEndosoId] [Este ultimo Id solo para los Reportes con Endoso]}
                '   {  "USR"    "Clave"         "X"   "14"  [14]             [2]          [1]
                'la bandera debe
                '       "A" si se va crear los seguimientos avanzados (Calendarizar)
                '       "AGENDA" si lo lanzamos desde el home
                '       "B" si se va ver los seguimientos avanzados  (Ejecutar)
                'Config(Id la configuracion de Agenda) 
                'Id del seguimiento si el reporte es tipo proceso libre 
                'IdAuxiliar Id de la poliza o la factura si el reporte es de poliza o faturas
                'Id de las polizas agrupadas

                '   {[Usuario] [Clave] [Bandera] [Config]  [Id]     [IdAuxiliar (Id de la factura)]  [PolEndosoId]}
                myProcessStartInfoAgenda.Arguments = String.Format("{0} {1} {2} {3} {4} {5} {6} ", _
                                                                   gUsuario.Iniciales, _
                                                                   gUsuario.Password, _
                                                                   "BB", _
                                                                   Me.SemaforoConfig.ScheduleId, _
                                                                   ClientId, _
                                                                   PolicyId, _
                                                                   "0")
                ' The argument line matches the "AA" handler except for the flag. For example,
                ' schedule 14, client 15 and policy 0 end in "BB 14 15 0 0 ".
                myProcessAgenda.StartInfo = myProcessStartInfoAgenda
                myProcessAgenda.Start()
            Else
                MessageBox.Show("No encontre el ejecutable [AgendaEXE.exe]", _
                                "Informacion", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
            End If

            Me.Cursor = Cursors.Default
            Application.DoEvents()

        Catch ex As Exception
            MessageBox.Show("AgendaAvaHistorialBarButtonItem_ItemClick: " & ex.Message)

        End Try
    End Sub
End Class
End Namespace
