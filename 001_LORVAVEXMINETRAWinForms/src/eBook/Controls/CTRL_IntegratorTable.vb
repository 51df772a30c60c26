' A DevExpress grid control that lists the documents of one configured book and runs add, edit,
' delete, scheduling, export and print actions against the focused row. LoadControl must run
' first: it reads the integrator configuration for idConfigIntegrador into IntegradorConfig, and
' every later method reads BookName, Key, the process ids and the schedule key from it. Rows come
' either from the selected subset, through a CLS_Subset helper bound to the same grid views, or
' straight from the book's header table when the grid ends up with no columns. Add, Edit and
' Delete first look in BindingProcessList for a configured process button and fall back to the
' capture form or a direct delete only when none is bound. After a save, AfetrEditFormSaved
' reloads the rows while keeping the user's grid layout, and layouts are stored per control, grid
' name and configuration key.
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports DevExpress.XtraBars.Docking

Namespace eBOOK.Controls
Public Class CTRL_IntegratorTable

#Region "CONSTANTES Y VARIABLES"
    ''' <summary>
    ''' Handed to the subset helper as its book when a row is deleted through a subset.
    ''' </summary>
    Private ClientBook As CoreFoundation.eBook.EntityObjects.CLS_BookInfo
    Private ClientDocument As CoreFoundation.eBook.BusinessLayer.CLS_Book_Document

    Public Const ProgramName As String = "Integrador"
    Public Const SectionName As String = "IntegradorPrincipal"

    ''' <summary>
    ''' Starts as an empty instance, so reads of IntegradorConfigInfo or Key before LoadControl get
    ''' an object rather than Nothing. LoadControl replaces it with the stored configuration.
    ''' </summary>
    Private IntegradorConfig As New CLS_IntegratorConfig_Info
    ''' <summary>
    ''' Created on the first subset load and reused when the user switches subsets. Delete replaces
    ''' it with a freshly configured instance, which later subset loads then keep using.
    ''' </summary>
    Private SubsetWinForms As CLS_Subset
    ''' <summary>
    ''' Passed through to the subset helper on each load and on delete.
    ''' </summary>
    Private TempGridCheckMarksSelection As Common.GridCheckMarksSelection
    Private FilterParameters As Hashtable
    ''' <summary>
    ''' Filled once by LoadScheduleConfiguration and then shared by the register-call, follow-up and
    ''' history forms.
    ''' </summary>
    Private m_ScheduleConfigInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo
    ''' <summary>
    ''' Holds at most one button per add, edit or delete process id, because LoadBindingProcess adds
    ''' an entry only when its id is not already listed. Add, Edit and Delete look up their id here
    ''' to choose between the configured process and the built-in behaviour.
    ''' </summary>
    Private BindingProcessList As New List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo)

#End Region
    ''' <summary>
    ''' Raised at the end of every LoadSubsetProcessButtons call with the current subset's bar
    ''' buttons. The list is empty when the subset has none, so the host can clear buttons left over
    ''' from a previous subset.
    ''' </summary>
    Public Event OnSubsetProcessButtonsLoad(ByVal e As List(Of CLS_ProcessButtons.ProcessBarButtonItem))

    Public Property ConfigurationKey As String
    ''' <summary>
    ''' Must be set before LoadControl. It selects the configuration to read and is also passed to
    ''' the process-button loader and the capture form.
    ''' </summary>
    Public Property idConfigIntegrador As Integer

    ''' <summary>
    ''' May stay Nothing: SetProgramMessage checks it before writing, so status text is then
    ''' dropped.
    ''' </summary>
    Public Property ProgramMessageBarStaticItem As DevExpress.XtraBars.BarStaticItem
    ''' <summary>
    ''' Its EditValue holds the selected subset key. Load, reload and delete all use a non-blank
    ''' value to choose the subset path over the plain book path.
    ''' </summary>
    Public Property SubsetBarEditItem As DevExpress.XtraBars.BarEditItem
    Public Property FollowUpRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Public Property Filterbar As DevExpress.XtraBars.Bar
    Public Property ViewRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    ''' <summary>
    ''' Passed to the process-button loader and to the capture control, which both receive it
    ''' unchanged.
    ''' </summary>
    Public Property OptionKey As String = Nothing
    ''' <summary>
    ''' When this is Nothing, Add, Edit and Delete refuse to run instead of failing later.
    ''' </summary>
    Public Property Permissions As PROCNASA.Classes.CLS_PERMISOS

    Public ReadOnly Property IntegradorConfigInfo As CLS_IntegratorConfig_Info
        Get
            Return Me.IntegradorConfig
        End Get
    End Property
    ''' <summary>
    ''' Opens the focused record only when ModFunciones.IsRow accepts the grid, so double-clicks
    ''' that it rejects do nothing.
    ''' </summary>
    Private Sub ClientGridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView.DoubleClick
        If ModFunciones.IsRow(DataGridView) Then Me.Edit()
    End Sub
    ''' <summary>
    ''' Must be called before any other action, since the configuration it loads drives data,
    ''' buttons, layouts and schedule settings.
    ''' </summary>
    Public Sub LoadControl()
        Try
            Me.Show()
            Me.Cursor = Cursors.WaitCursor

            DataGridView.ShowFindPanel()

            ' Bar items the host did not supply are replaced by detached instances. Later code can
            ' then read EditValue, set Visible or bind DataSource without checking for Nothing;
            ' the values simply show nowhere.
            If IsNothing(Me.Filterbar) Then Me.Filterbar = New DevExpress.XtraBars.Bar
            If IsNothing(Me.SubsetBarEditItem) Then Me.SubsetBarEditItem = New DevExpress.XtraBars.BarEditItem
            If IsNothing(Me.ViewRepositoryItemLookUpEdit) Then Me.ViewRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
            If IsNothing(Me.FollowUpRibbonPageGroup) Then Me.FollowUpRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
            SetProgramMessage("Carga la configuración del IntegradorConfig...")
            Dim bl As New CoreFoundation.eBOOK.BusinessLayer.InternalBooks.CLS_IntegratorConfig_BAL()
            ' Everything after this line depends on the loaded configuration. An empty name keeps
            ' the designer's caption.
            IntegradorConfig = bl.GetIntegratorConfig(idConfigIntegrador)
            If (Not String.IsNullOrWhiteSpace(IntegradorConfig.Name)) Then Me.DataGridView.ViewCaption = IntegradorConfig.Name.Trim()

            ' LoadSubsets preselects the first subset, if any. Subset rows load only when a key
            ' was selected. The book fallback runs only when the grid still has no columns: for
            ' example, when no subset exists, or when the subset load cleared the columns and then
            ' failed.
            LoadSubsets()
            If Not IsNothing(Me.SubsetBarEditItem.EditValue) Then LoadSubsetData()
            If Me.DataGridView.Columns.Count <= 0 Then LoadBookData()

            Dim oProcessButtons As New CLS_ProcessButtons
            AddHandler oProcessButtons.OnProcessButtonClick, AddressOf ProcessButtons_OnProcessButtonClick
            ' Dock panels of process buttons belong to this integrator configuration and option
            ' key. Their clicks are routed to the same handler used for the focused row.
            Dim ProcessButtonList As List(Of DockPanel) = oProcessButtons.LoadProcessButtons(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo.eProgramName.CoreFoundation_eBook_EntityObjects_InternalBooks_CLS_IntegratorConfig_Info, CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo.eSectionProgramName.SectionProgramName2, idConfigIntegrador, OptionKey)

            ' Must run before Add, Edit or Delete can find their configured process buttons.
            LoadBindingProcess()

            ' Restores the panel arrangement under the same control, manager and configuration key
            ' that SaveDevexpressLayout writes, so a user's docking survives between sessions.
            Dim DevexpressLayout As String = Common.Classes.CLS_ControlsLayouts.GetLayoutXml("CTRL_Integrator", "ButtonsDockManager", IntegradorConfig.Key)
            oProcessButtons.AddProcessPanels(Me.ButtonsDockManager, ProcessButtonList, DevexpressLayout)

            ' Runs after data loading so that column 0 exists for the record-count summary.
            Me.TotalRecords()
            Me.LoadScheduleConfiguration()

            If Not IntegradorConfig Is Nothing Then
                ' The follow-up group is only ever made visible here. A configuration without
                ' scheduling leaves it as the host set it.
                If IntegradorConfig.UseSchedule Then
                    Me.FollowUpRibbonPageGroup.Visible = True
                End If
            End If

        Catch ex As Exception
            ' Any failure stops the remaining steps. The Finally block still clears the status
            ' text and restores the cursor.
            MessageBox.Show(String.Format("xCRC100011_Activated: {0}", ex.Message))
        Finally
            Me.SetProgramMessage("")
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Toggles the grid's find panel on each call.
    ''' </summary>
    Public Sub SearchClient()
        If Me.DataGridView.IsFindPanelVisible Then
            Me.DataGridView.HideFindPanel()
        Else
            Me.DataGridView.ShowFindPanel()
        End If
    End Sub
    ''' <summary>
    ''' Saves both the dock layout and the grid layout under the current configuration key. It
    ''' therefore relies on LoadControl having loaded that key.
    ''' </summary>
    Public Sub UnloadControl()
        Me.SaveDevexpressLayout()
        Me.SaveGrid()
    End Sub
    ''' <summary>
    ''' Reloading clears and rebuilds the grid columns. The current layout XML is therefore captured
    ''' first and reapplied afterwards, so column order, widths and sorting survive a save. The
    ''' parameter is unused; it only lets the method serve as the capture form's AfterEditFormSaved
    ''' handler.
    ''' </summary>
    Public Sub AfetrEditFormSaved(ByVal e As System.EventArgs)
        Dim DevexpressLayout As String = Common.Classes.CLS_ControlsLayouts.GetLayoutXml(Me.DataGridView)
        If Not IsNothing(Me.SubsetBarEditItem.EditValue) AndAlso Not String.IsNullOrWhiteSpace(Me.SubsetBarEditItem.EditValue.ToString) Then
            LoadSubsetData(True)
        Else
            LoadBookData()
        End If
        Common.Classes.CLS_ControlsLayouts.RestoreLayout(Me.DataGridView, DevexpressLayout)
    End Sub
    Private Sub SaveDevexpressLayout()
        Common.Classes.CLS_ControlsLayouts.SaveLayout("CTRL_Integrator", "ButtonsDockManager", IntegradorConfig.Key, Me.ButtonsDockManager)
    End Sub
    ''' <summary>
    ''' Shared by toolbar process buttons and by Edit and Delete when they have a configured
    ''' process. It works on the focused row's NUM_DOC.
    ''' </summary>
    Private Sub ProcessButtons_OnProcessButtonClick(ByVal e As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo)
        Try
            ' A missing cell value converts to 0, so with no focused document the process is
            ' silently skipped.
            Dim NumDoc As Integer = Convert.ToInt64(Me.DataGridView.GetFocusedRowCellValue("NUM_DOC"))
            If NumDoc > 0 Then
                Dim Book As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                ' Loads the full document of the configured book by number and hands its first
                ' header row to the process.
                Dim oBook_Doc As New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(Book.GetBook(Me.IntegradorConfig.BookName))
                oBook_Doc.SetNumDocto(NumDoc)
                CLS_ProcessButtons.PerformProcessButton(e, oBook_Doc.dtEnc.Rows(0))
                ' Refreshes the grid only when the button is configured to update after running.
                If e.UpdateAfterExecution Then Me.AfetrEditFormSaved(New System.EventArgs)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ProcessButtons_OnProcessButtonClick: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Adding needs the Add permission. A configured add process takes precedence over the capture
    ''' form.
    ''' </summary>
    Public Sub Add()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Permission failures are turned into a security message. The Exit Sub still passes
            ' through the outer Finally, so the cursor is reset.
            Try
                If Permissions Is Nothing Then Throw New Exception("No fue posible cargar los permisos.")
                If Not Permissions.HasPermission(PROCNASA.Classes.CLS_PERMISOS.ePermission.Add) Then Throw New Exception("No cuenta con los permisos necesarios para realizar esta acción.")
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Alerta de seguridad", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try

            Dim oButton As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo
            ' Runs the configured add process with no row, since there is no record yet.
            oButton = BindingProcessList.Find(New Predicate(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo)(Function(x) x.Id = IntegradorConfig.AddProcessId))
            If Not IsNothing(oButton) Then
                CLS_ProcessButtons.PerformProcessButton(oButton, Nothing)
                If oButton.UpdateAfterExecution Then Me.AfetrEditFormSaved(New System.EventArgs)
            Else
                ' Without a configured process, the capture form opens empty for this integrator.
                ' Its AfterEditFormSaved event triggers the grid refresh.
                Dim CaptureForm As New Forms.xEBC850020
                With CaptureForm
                    .IntegratorId = idConfigIntegrador
                    .CtrL_IntegratorCapture1.OptionKey = OptionKey
                    .CtrL_IntegratorCapture1.Permissions = Me.Permissions
                    AddHandler CaptureForm.AfterEditFormSaved, AddressOf Me.AfetrEditFormSaved

                    ' When the host form is itself an MDI child, the capture form joins the same
                    ' MDI container and opens non-modally; otherwise it opens as a modal dialog.
                    If Me.ParentForm IsNot Nothing AndAlso Not Me.ParentForm.MdiParent Is Nothing Then
                        If Me.ParentForm.MdiParent.IsMdiContainer Then .MdiParent = Me.ParentForm.MdiParent
                    End If

                    If Not .MdiParent Is Nothing Then
                        .Show()
                    Else
                        .ShowDialog()
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Add: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Edit opens the focused record. Either the Edit or the View permission is enough.
    ''' </summary>
    Public Sub Edit()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Stops when the grid has no rows or no data row is focused; for example, when the
            ' focus is on a group row.
            If Me.DataGridView.DataRowCount <= 0 OrElse Me.DataGridView.GetFocusedDataSourceRowIndex < 0 Then Exit Sub

            ' Unlike Add and Delete, a permission failure here exits without showing any message.
            Try
                If Permissions Is Nothing Then Throw New Exception("No fue posible cargar los permisos.")
                If Not Permissions.HasPermission(PROCNASA.Classes.CLS_PERMISOS.ePermission.Edit) Then
                    If Not Permissions.HasPermission(PROCNASA.Classes.CLS_PERMISOS.ePermission.View) Then Throw New Exception("No cuenta con los permisos necesarios para realizar esta acción.")
                End If
            Catch ex As Exception
                Exit Sub
            End Try

            Dim oButton As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo
            oButton = BindingProcessList.Find(New Predicate(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo)(Function(x) x.Id = IntegradorConfig.EditProcessId))
            If Not IsNothing(oButton) Then
                ' A configured edit process runs through the same handler as the toolbar buttons.
                ' It refreshes only if the button asks for it.
                Me.ProcessButtons_OnProcessButtonClick(oButton)
            Else
                ' The capture form receives both the document number and the focused DataRow, so
                ' it can open in edit mode for that record.
                Dim IdSelected As Integer = Me.DataGridView.GetFocusedRowCellValue("NUM_DOC")
                Dim RowDataSelect As DataRow = Me.DataGridView.GetFocusedDataRow

                Dim CaptureForm As New Forms.xEBC850020
                With CaptureForm
                    .IntegratorId = idConfigIntegrador
                    .SelectedId = IdSelected
                    .SelectedRow = RowDataSelect
                    .CtrL_IntegratorCapture1.OptionKey = OptionKey
                    .CtrL_IntegratorCapture1.Permissions = Me.Permissions
                    AddHandler CaptureForm.AfterEditFormSaved, AddressOf Me.AfetrEditFormSaved

                    If Me.ParentForm IsNot Nothing AndAlso Not Me.ParentForm.MdiParent Is Nothing Then
                        If Me.ParentForm.MdiParent.IsMdiContainer Then .MdiParent = Me.ParentForm.MdiParent
                    End If

                    If Not .MdiParent Is Nothing Then
                        .Show()
                    Else
                        .ShowDialog()
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Edit: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Delete requires a bound data source, a focused data row and the Delete permission. A
    ''' configured delete process replaces the confirmation and built-in delete.
    ''' </summary>
    Public Sub Delete()
        Try
            Me.Cursor = Cursors.WaitCursor

            If Not Me.DataGridControl.DataSource Is Nothing AndAlso Not Me.DataGridView.GetFocusedDataSourceRowIndex < 0 Then
                Try
                    If Permissions Is Nothing Then Throw New Exception("No fue posible cargar los permisos.")
                    If Not Permissions.HasPermission(PROCNASA.Classes.CLS_PERMISOS.ePermission.Delete) Then Throw New Exception("No cuenta con los permisos necesarios para realizar esta acción.")
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Alerta de seguridad", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End Try
                Dim oButton As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo = BindingProcessList.Find(New Predicate(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo)(Function(x) x.Id = IntegradorConfig.DeleteProcessId))
                If Not IsNothing(oButton) Then
                    Me.ProcessButtons_OnProcessButtonClick(oButton)
                Else
                    ' The confirmation names the focused NUM_DOC. Answering No leaves everything
                    ' untouched.
                    If MessageBox.Show(String.Format("¿Confirma que desea eliminar el registro {0}?", Me.DataGridView.GetFocusedRowCellValue("NUM_DOC")), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Me.SetProgramMessage("Cargando los datos de la vista seleccionada.")
                        Dim NumDoc As Integer = Me.DataGridView.GetFocusedRowCellValue("NUM_DOC")
                        Dim SubsetKey As String = ""
                        ' A non-blank subset selection sends the delete through the subset helper;
                        ' otherwise the document is deleted directly from the book.
                        If Not IsNothing(Me.SubsetBarEditItem.EditValue) AndAlso Not String.IsNullOrWhiteSpace(Me.SubsetBarEditItem.EditValue.ToString) Then SubsetKey = Me.SubsetBarEditItem.EditValue.ToString
                        If String.IsNullOrWhiteSpace(SubsetKey) Then
                            ' A zero document number on the book path does nothing and shows no
                            ' message.
                            If NumDoc > 0 Then
                                Dim Book As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                                Dim MainBooks As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = Book.GetBook(Me.IntegradorConfig.BookName)
                                Dim oBook_Doc As New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(MainBooks)
                                oBook_Doc.SetNumDocto(NumDoc)
                                ' Deletes the document through the book layer, then reloads the
                                ' plain book view so the removed row disappears.
                                Dim Ans As Integer = oBook_Doc.Delete
                                MessageBox.Show("Regístro eliminado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Me.LoadBookData()
                            End If
                        Else
                            ' Builds a new subset helper around the selected subset's
                            ' configuration and this control's grids. This replaces the shared
                            ' helper that later subset loads reuse.
                            Dim oSubsetBal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet
                            Dim oSubsetInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo = oSubsetBal.GetSubSetConfiguration(SubsetKey)
                            ' Both flags are set on the fetched configuration before it reaches
                            ' the helper, so the values stored for the subset do not apply to this
                            ' delete.
                            oSubsetInfo.AllowEdit = True
                            oSubsetInfo.AllowDelete = True
                            Me.SubsetWinForms = New CLS_Subset
                            With Me.SubsetWinForms
                                .FilterBar = Me.Filterbar
                                .Subset = oSubsetInfo
                                .SubsetGridView = Me.DataGridView
                                .TempGridCheckMarksSelection = Me.TempGridCheckMarksSelection
                                .FilterParameters = Me.FilterParameters
                                .SearchBarButtonItem = Nothing
                                .SubsetGridViewDet = Me.DataDetGridView
                                .Book = Me.ClientBook
                            End With
                            ' Column styles are built before DeleteObject, so the helper works
                            ' with the grid configured for this subset.
                            Me.SubsetWinForms.CreateGridStyle()
                            If NumDoc > 0 Then
                                Me.SetProgramMessage("Eliminando el regístro seleccionado...")
                                ' A failure in the subset delete is shown on its own and skips the
                                ' reload, leaving the grid as it was.
                                Try
                                    Me.SubsetWinForms.DeleteObject(NumDoc)
                                    Me.LoadSubsetData()
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                End Try
                            Else
                                MessageBox.Show("No fué posible borrar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Delete: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Me.SetProgramMessage("")
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Opens the register-call form with the cached schedule configuration, the current user, the
    ''' focused NUM_DOC as HelpId1 and the NombreComercial cell as its answer. Using disposes the
    ''' form after the modal dialog closes.
    ''' </summary>
    Public Sub RegisterCall()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not Me.DataGridControl.DataSource Is Nothing AndAlso Not Me.DataGridView.GetFocusedDataSourceRowIndex < 0 Then
                Using RegisterCallForm As New Schedule.Forms.xSCC150011
                    With RegisterCallForm
                        .InitialScheduleConfiguration = Me.m_ScheduleConfigInfo
                        .UserId = gUsuario.ID
                        .HelpId1 = Me.DataGridView.GetFocusedRowCellValue("NUM_DOC")
                        .Help1Answer = Me.DataGridView.GetFocusedRowCellValue("NombreComercial")
                        .ShowDialog()
                    End With
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("RegisterCallBarLargeButtonItem_ItemClick: {0}", ex.Message))
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' The follow-up form gets the focused NUM_DOC through Help1Answer, not HelpId1 as in
    ''' RegisterCall.
    ''' </summary>
    Public Sub AddFollow()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not Me.DataGridControl.DataSource Is Nothing AndAlso Not Me.DataGridView.GetFocusedDataSourceRowIndex < 0 Then
                Using AddFollowUp As New Schedule.Forms.xSCC140011
                    With AddFollowUp
                        .InitialScheduleConfiguration = Me.m_ScheduleConfigInfo
                        .UserId = gUsuario.ID
                        .Help1Answer = Me.DataGridView.GetFocusedRowCellValue("NUM_DOC")
                        .ShowDialog()
                    End With
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("AddFollowUpBarLargeButtonItem_ItemClick: {0}", ex.Message))
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Shows follow-ups already recorded for the focused document. For NUM_DOC 42, the filter
    ''' becomes "idhelp1 = 42".
    ''' </summary>
    Public Sub FollowUpHistory()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not Me.DataGridControl.DataSource Is Nothing AndAlso Not Me.DataGridView.GetFocusedDataSourceRowIndex < 0 Then
                Using ScheduleHistoryForm As New Schedule.Forms.xSCC100011
                    With ScheduleHistoryForm
                        .InitialScheduleConfiguration = Me.m_ScheduleConfigInfo
                        .DesiredFilter = String.Format("idhelp1 = {0}", Me.DataGridView.GetFocusedRowCellValue("NUM_DOC"))
                        .GridTitle = "Historial de Seguimientos "
                        ' The trade name is appended to the title only when the cell has a value.
                        ' For example, "Historial de Seguimientos a ACME" for a row with
                        ' NombreComercial ACME.
                        If Not Me.DataGridView.GetFocusedRowCellValue("NombreComercial") Is Nothing Then
                            .GridTitle += String.Format("a {0}", Me.DataGridView.GetFocusedRowCellValue("NombreComercial"))
                        End If
                        .ShowDialog()
                    End With
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("FollowUpHistoryBarLargeButtonItem_ItemClick: {0}", ex.Message))
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Exports only when data is bound and at least one row is visible.
    ''' </summary>
    Public Sub Export2Excel()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not Me.DataGridControl.DataSource Is Nothing AndAlso Me.DataGridView.RowCount > 0 Then
                Me.SetProgramMessage("Generando el archivo de excel...")
                Common.Classes.CLS_Excel.ExportAndOpenExcelFile(Me.DataGridControl)
                ' After the export, both the master and the detail views switch off automatic
                ' column width and best-fit their columns. This change stays in the on-screen
                ' grids.
                Me.DataGridView.OptionsView.ColumnAutoWidth = False
                Me.DataGridView.BestFitColumns()
                Me.DataDetGridView.OptionsView.ColumnAutoWidth = False
                Me.DataDetGridView.BestFitColumns()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ExcelExportBarLargeButtonItem_ItemClick: {0}", ex.Message))
        Finally
            Me.SetProgramMessage("")
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Opens the DevExpress print preview of the grid as it is currently laid out and filtered.
    ''' </summary>
    Public Sub Preview()
        Me.Cursor = Cursors.WaitCursor
        Try
            Me.SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")
            Me.DataGridControl.ShowPrintPreview()
        Catch ex As Exception
            MessageBox.Show(String.Format("PrintPreviewBarLargeButtonItem_ItemClick: {0}", ex.Message))
        Finally
            Me.SetProgramMessage("")
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Runs the menu option with key "AB" through CRM.MenuOptions.
    ''' </summary>
    Public Sub ClientTree()
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim oMenuOption As New CRM.MenuOptions("AB")
            oMenuOption.PerformOption()
        Catch ex As Exception
            MessageBox.Show(String.Format("ClientTreeBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Called by the host when the subset selection changes. The order matters: SaveGrid stores the
    ''' layout under the grid's current name, which still carries the previous subset key.
    ''' LoadSubsetData then renames the grid for the new key and restores that key's layout.
    ''' </summary>
    Public Sub ViewBarEditItem_EditValueChanged()
        Try
            Me.SaveGrid()
            Me.LoadSubsetData()
        Catch ex As Exception
            MessageBox.Show(String.Format("ViewBarEditItem_EditValueChanged: {0}", ex.Message))
        Finally
            Me.SetProgramMessage("")
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Only opens the find panel; SearchClient toggles it.
    ''' </summary>
    Public Sub FilterBarButtonItem_ItemClick()
        Me.DataGridView.ShowFindPanel()
    End Sub
    ''' <summary>
    ''' Layouts are stored under control name, grid name and configuration key. Because
    ''' LoadSubsetData renames the grid, subset "S1" is stored under grid name "DataGridViewS1", and
    ''' each subset keeps its own layout.
    ''' </summary>
    Public Sub SaveGrid()
        Common.Classes.CLS_ControlsLayouts.SaveLayout(MyBase.Name, Me.DataGridView.Name, Me.IntegradorConfig.Key, Me.DataGridView)
    End Sub
    ''' <summary>
    ''' Reads back the layout that SaveGrid stored under the same three-part key. It is applied
    ''' after columns are built and before data is bound.
    ''' </summary>
    Private Sub RestoreGrid()
        Common.Classes.CLS_ControlsLayouts.RestoreLayout(MyBase.Name, Me.DataGridView.Name, Me.IntegradorConfig.Key, Me.DataGridView)
    End Sub
    ''' <summary>
    ''' Binds the view lookup to the subsets of the current configuration key, showing names and
    ''' storing keys. When rows exist, the first subset key becomes the selection. With zero rows,
    ''' EditValue keeps whatever it held before.
    ''' </summary>
    Public Sub LoadSubsets()
        Try
            Me.SetProgramMessage("Cargando la configuración de la vista...")
            Dim bl As New CoreFoundation.eBOOK.BusinessLayer.InternalBooks.CLS_IntegratorSubset_BAL
            Dim dt As DataTable = bl.GetSimpleTableByConfigKey(Me.IntegradorConfig.Key)
            Me.ViewRepositoryItemLookUpEdit.DataSource = dt
            Me.ViewRepositoryItemLookUpEdit.DisplayMember = dt.Columns("SubsetName").ColumnName
            Me.ViewRepositoryItemLookUpEdit.ValueMember = dt.Columns("SubsetKey").ColumnName
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then Me.SubsetBarEditItem.EditValue = dt.Rows(0)(dt.Columns("SubsetKey").ColumnName)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid for the selected subset: clear, configure the helper, build column styles,
    ''' restore layouts, apply static filters, load data, then load process buttons. A blank
    ''' selection does nothing.
    ''' </summary>
    Public Sub LoadSubsetData(Optional ByVal lCreateGridStyle As Boolean = True)
        Try
            If Not IsNothing(Me.SubsetBarEditItem.EditValue) AndAlso Not String.IsNullOrWhiteSpace(Me.SubsetBarEditItem.EditValue.ToString) Then
                Me.SetProgramMessage("Cargando los datos de la vista seleccionada.")
                Dim SubsetKey As String = Me.SubsetBarEditItem.EditValue.ToString
                Dim oSubset As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet
                Dim oSubsetInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo = oSubset.GetSubSetConfiguration(SubsetKey)
                ' An unknown key is reported before the grid is cleared, so the previous rows and
                ' columns stay on screen.
                If oSubsetInfo Is Nothing Then Throw New Exception(String.Format("No se encontró el subconjunto con la clave [{0}].", SubsetKey))

                Me.DataGridView.GridControl.DataSource = Nothing
                Me.DataGridView.Columns.Clear()

                ' Gives the grid a subset-specific name, so that SaveGrid and RestoreGrid keep a
                ' separate layout for each subset.
                Me.DataGridView.Name = "DataGridView" & Me.SubsetBarEditItem.EditValue.ToString()

                ' The helper's grid bindings are set only once. The subset, filter parameters and
                ' summary setting are refreshed on every load.
                If Me.SubsetWinForms Is Nothing Then
                    Me.SubsetWinForms = New CLS_Subset
                    Me.SubsetWinForms.FilterBar = Me.Filterbar
                    Me.SubsetWinForms.SubsetGridView = Me.DataGridView
                    Me.SubsetWinForms.TempGridCheckMarksSelection = Me.TempGridCheckMarksSelection
                    Me.SubsetWinForms.SearchBarButtonItem = Nothing
                    Me.SubsetWinForms.SubsetGridViewDet = Me.DataDetGridView
                End If
                Me.SubsetWinForms.Subset = oSubsetInfo
                Me.SubsetWinForms.FilterParameters = Me.FilterParameters
                Me.SubsetWinForms.AutoSummaryTypeNum = Me.IntegradorConfig.SummaryTypeNum

                If lCreateGridStyle Then
                    Me.SetProgramMessage("Creando la configuración de columnas...")
                    Me.SubsetWinForms.CreateGridStyle()
                End If

                ' The detail view gets its own column styles only for subsets that have a detail
                ' source.
                If oSubsetInfo.SourceDetail Then Me.SubsetWinForms.CreateGridStyleDetail()

                Me.SetProgramMessage("Cargando el layout de configuracion de columnas...")
                ' The subset's own stored layout, keyed by subset id, is applied first. The user's
                ' per-configuration layout is then laid over it, so user changes win.
                Common.Classes.CLS_ControlsLayouts.RestoreLayout("SUBSET", "SubsetGridView", CStr(oSubsetInfo.Id), Me.DataGridView)
                Me.RestoreGrid()

                Me.SetProgramMessage("Cargando filtros estáticos...")
                Me.SubsetWinForms.LoadStaticFilters()

                Me.SetProgramMessage("Cargando datos...")
                ' When the subset has filter questions, no data is loaded here, and the grid keeps
                ' its columns without rows.
                If Not Me.SubsetWinForms.HasFilterQuestions Then
                    Me.SetProgramMessage("Cargando los datos del subconjunto...")
                    If oSubsetInfo.SourceDetail Then Me.SubsetWinForms.LoadDataSourceDetail()
                    Me.SubsetWinForms.LoadDataSource()
                End If

                Me.SetProgramMessage("Cargando botones de procesos...")
                ' Errors thrown here are caught below and shown, after the columns and data are
                ' already in place.
                LoadSubsetProcessButtons(oSubsetInfo)

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Me.SetProgramMessage("")
        End Try
    End Sub
    ''' <summary>
    ''' Builds the grid directly from the configured book's template fields and binds the book's
    ''' header rows. It is used when no subset supplies the columns.
    ''' </summary>
    Public Sub LoadBookData()
        Try

            Me.DataGridView.GridControl.DataSource = Nothing
            Me.DataGridView.Columns.Clear()

            Dim oBook As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
            Dim BooksInfo As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = oBook.GetBook(Me.IntegradorConfig.BookName)

            ' A book that cannot be found leaves the grid cleared and empty, with no message.
            If Not BooksInfo Is Nothing Then
                Dim Template_ID As Integer = BooksInfo.TemplateId
                ' A configured view overrides the book's template when its id resolves above zero.
                ' For example, a book with template 7 and a view key resolving to 12 shows the
                ' fields of template 12; a result of 0 keeps 7.
                If Not String.IsNullOrWhiteSpace(IntegradorConfig.ViewKey) Then
                    Dim vMain As Object

                    Dim ViewBal As New CoreFoundation.eBook.BusinessLayer.CLS_View
                    vMain = ViewBal.GetId(IntegradorConfig.ViewKey)
                    If vMain > 0 Then
                        Template_ID = CType(vMain, Integer)
                    End If
                End If


                Dim oFieldsFixed As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetFixedFields("E")
                Dim oFields As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields(Template_ID, "E")

                oFields = LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex(oFields)

                ' Takes the first five fixed header fields by index, so at least five must exist.
                ' Hidden fields are skipped. Only the first one is made visible explicitly; the
                ' rest keep the column default.
                For k As Integer = 0 To 4
                    Dim ofield As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields = oFieldsFixed(k)
                    If ofield.Hide Then
                        Continue For
                    End If
                    Dim col As New DevExpress.XtraGrid.Columns.GridColumn
                    col.FieldName = ofield.FieldName
                    col.Caption = ofield.Description
                    If k = 0 Then
                        col.Visible = True
                    End If
                    Me.DataGridView.Columns.Add(col)
                Next


                ' Template fields follow tab-index order, and each field that is not hidden
                ' becomes a visible column after the fixed ones.
                For Each ofield As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In oFields
                    If ofield.Hide Then
                        Continue For
                    End If
                    Dim col As New DevExpress.XtraGrid.Columns.GridColumn
                    col.FieldName = ofield.FieldName
                    col.Caption = ofield.Description
                    col.Visible = True
                    Me.DataGridView.Columns.Add(col)
                Next
                ' The saved layout is restored before the data source is attached, so it is
                ' applied to the columns just built.
                Me.RestoreGrid()
                ' Loads only documents with NUM_DOC greater than zero and binds their header
                ' table.
                Dim oBookDataSet As New CoreFoundation.eBook.BusinessLayer.CLS_BookDataset(Me.IntegradorConfig.BookName, "NUM_DOC>0")
                DataGridControl.DataSource = oBookDataSet.HeaderTable
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Me.SetProgramMessage("")
        End Try
    End Sub
    ''' <summary>
    ''' Builds a classic WinForms DataGridTableStyle from the fixed fields and the book template's
    ''' fields. Column index and field count advance together for each field that is not Nothing.
    ''' </summary>
    Private Sub loadTableStyle()
        Dim i As Integer = 0
        Dim iIndexCol As Integer = 0
        Try

            Dim ds As New DataGridTableStyle
            Dim OColumnsEnabled As CLS_GridColumnEnable

            Dim oBook As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
            Dim BooksInfo As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = oBook.GetBook(Me.IntegradorConfig.BookName)

            Dim sDesc As String = ""
            Dim sFieldName As String = ""
            Dim sIndex As String = ""
            If Not BooksInfo Is Nothing Then
                Me.SetProgramMessage("Obteniendo configuración de los campos...")
                Application.DoEvents()
                Dim oFieldsFixed As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetFixedFields("E")
                Dim oFields As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields(BooksInfo.TemplateId, "E")
                oFields = LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex(oFields)
                Me.SetProgramMessage("")
                Application.DoEvents()
                If Not oFields Is Nothing AndAlso oFields.Count > 0 Then


                    For Each oField As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Fields In oFieldsFixed
                        If Not oField Is Nothing Then
                            OColumnsEnabled = New CLS_GridColumnEnable(iIndexCol)
                            OColumnsEnabled.HeaderText = oField.Description
                            OColumnsEnabled.MappingName = oField.FieldName
                            OColumnsEnabled.NullText = ""
                            OColumnsEnabled.ReadOnly = True
                            ' Among the fixed fields, only NUM_DOC gets a width, 80. The others
                            ' get width 0, which keeps them out of sight while still mapped.
                            OColumnsEnabled.Width = IIf(oField.FieldName.Trim.ToUpper = "NUM_DOC", 80, 0)

                            ds.GridColumnStyles.Add(OColumnsEnabled)
                            iIndexCol = (iIndexCol + 1)
                            i += 1
                        End If

                    Next


                    For Each oField As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Fields In oFields
                        If Not oField Is Nothing Then
                            sDesc = sDesc & oField.Description & ","
                            sFieldName = sFieldName & oField.FieldName & ","
                            sIndex = sIndex & i & ","

                            ' Column type follows FieldType, compared trimmed and upper-cased.
                            ' TEXTO, CLAVE and NUMERO get their specialised column classes; CLAVE
                            ' and NUMERO also report to the status bar item.
                            If oField.FieldType.Trim.ToUpper = "TEXTO" Then
                                Dim OColumnText As New LORVAVEX.MINETRA.WinForms.eBook.CLS_GRIDTEXTO(iIndexCol, oField)
                                ds.GridColumnStyles.Add(OColumnText)
                                iIndexCol = (iIndexCol + 1)
                            ElseIf oField.FieldType.Trim.ToUpper = "CLAVE" Then
                                Dim OColumnText As New LORVAVEX.MINETRA.WinForms.eBook.CLS_GRIDCLAVE(iIndexCol, oField)
                                OColumnText.StaBarPnl = ProgramMessageBarStaticItem
                                ds.GridColumnStyles.Add(OColumnText)
                                iIndexCol = (iIndexCol + 1)
                            ElseIf oField.FieldType.Trim.ToUpper = "NUMERO" Then
                                Dim OColumnText As New LORVAVEX.MINETRA.WinForms.eBook.CLS_GRIDNUMERO(iIndexCol, oField)
                                OColumnText.StaBarPnl = ProgramMessageBarStaticItem
                                ds.GridColumnStyles.Add(OColumnText)
                                iIndexCol = (iIndexCol + 1)
                            Else
                                OColumnsEnabled = New CLS_GridColumnEnable(iIndexCol)
                                OColumnsEnabled.HeaderText = oField.Description
                                OColumnsEnabled.MappingName = oField.FieldName
                                OColumnsEnabled.NullText = ""
                                OColumnsEnabled.ReadOnly = True
                                ' A FECHA field shows the time when HourType is set and the date
                                ' otherwise. All remaining types are read-only with width 80.
                                If oField.FieldType.Trim.ToUpper = "FECHA" Then
                                    OColumnsEnabled.Format = IIf(oField.HourType, "HH:mm:ss", "dd/MM/yyyy")
                                End If
                                OColumnsEnabled.Width = 80
                                ds.GridColumnStyles.Add(OColumnsEnabled)
                                iIndexCol = (iIndexCol + 1)
                            End If
                            i += 1

                        End If
                    Next
                End If
            Else
                ' Without book data, the message is shown and the control disposes itself.
                MessageBox.Show("No tengo los datos del bloque", "Importante", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                Me.Dispose()
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función " & "loadTableStyle(" & ex.TargetSite.Name & "): " & ex.Message & ": " + Chr(13) + Chr(10) & ex.StackTrace, "Error", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Puts a count summary, "Registros n", on the first column, and sets every column's auto
    ''' filter row to match by "contains". With no columns, it reports that neither the main book
    ''' nor the default subset is configured.
    ''' </summary>
    Public Sub TotalRecords()
        Try
            If Me.DataGridView.Columns.Count > 0 Then
                Me.DataGridView.Columns(0).SummaryItem.FieldName = Me.DataGridView.Columns(0).FieldName
                Me.DataGridView.Columns(0).SummaryItem.DisplayFormat = "Registros {0}"
                Me.DataGridView.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                Dim columnas As Integer = Convert.ToInt32(Me.DataGridView.Columns.Count)
                For count As Integer = 0 To columnas - 1
                    Me.DataGridView.Columns(count).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
                Next
            Else
                MessageBox.Show("No se ha configurado el Book Principal o el Subconjunto Default.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the schedule configuration once and keeps it for later calls. It uses the integrator's
    ''' ScheduleKey when set, and otherwise the fixed key "iAgendaSistema".
    ''' </summary>
    Public Sub LoadScheduleConfiguration()
        If Me.m_ScheduleConfigInfo Is Nothing Then
            Dim oScheduleConfig As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleConfigBAL()
            If Not Me.IntegradorConfig Is Nothing AndAlso Not String.IsNullOrWhiteSpace(Me.IntegradorConfig.ScheduleKey) Then
                Me.m_ScheduleConfigInfo = oScheduleConfig.GetScheduleConfig(Me.IntegradorConfig.ScheduleKey)
            Else
                Me.m_ScheduleConfigInfo = oScheduleConfig.GetScheduleConfig("iAgendaSistema")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Status text is informational only, so any error while setting the caption is ignored.
    ''' </summary>
    Public Sub SetProgramMessage(ByVal Message As String)
        Try
            If Not Me.ProgramMessageBarStaticItem Is Nothing Then
                Me.ProgramMessageBarStaticItem.Caption = Message
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Fetches the button entities for the add, edit and delete process ids and adds each one that
    ''' exists and is not yet listed. Repeated calls therefore add no duplicates. Errors are
    ''' rethrown with the method name and end LoadControl through its catch.
    ''' </summary>
    Private Sub LoadBindingProcess()
        Try
            Dim ButtonBal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_Button
            Dim AddButtomInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo = ButtonBal.GetEntityObject(Me.IntegradorConfig.AddProcessId)
            If Not AddButtomInfo Is Nothing Then
                If BindingProcessList.Find(New Predicate(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo)(Function(x) x.Id = IntegradorConfig.AddProcessId)) Is Nothing Then
                    BindingProcessList.Add(AddButtomInfo)
                End If
            End If
            Dim EditButtomInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo = ButtonBal.GetEntityObject(Me.IntegradorConfig.EditProcessId)
            If Not EditButtomInfo Is Nothing Then
                If BindingProcessList.Find(New Predicate(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo)(Function(x) x.Id = IntegradorConfig.EditProcessId)) Is Nothing Then
                    BindingProcessList.Add(EditButtomInfo)
                End If
            End If
            Dim DeleteButtomInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo = ButtonBal.GetEntityObject(Me.IntegradorConfig.DeleteProcessId)
            If Not DeleteButtomInfo Is Nothing Then
                If BindingProcessList.Find(New Predicate(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo)(Function(x) x.Id = IntegradorConfig.DeleteProcessId)) Is Nothing Then
                    BindingProcessList.Add(DeleteButtomInfo)
                End If
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("LoadBindingProcess: {0}", ex.Message))
        End Try
    End Sub

#Region "Carga de botones de procesos del consconjunto"
    ''' <summary>
    ''' Carga los botones de procesos del subconjunto.
    ''' </summary>
    Private Sub LoadSubsetProcessButtons(ByVal SubsetInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo)
        ' ProcessButtons stays Nothing until the loader returns, so the Finally block can still
        ' raise the event with an empty list.
        Dim ProcessButtons As List(Of CLS_ProcessButtons.ProcessBarButtonItem) = Nothing
        Try
            ' An early exit for a missing subset or an id of zero or below still goes through
            ' Finally, so the host receives an empty button list.
            If SubsetInfo Is Nothing OrElse Not SubsetInfo.Id > 0 Then Exit Sub

            Dim oProcessButtons As New CLS_ProcessButtons
            ProcessButtons = oProcessButtons.LoadProcessBarButtons(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo.eProgramName.CoreFoundation_eBook_EntityObjects_InternalBooks_CLS_SubsetInfo, CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo.eSectionProgramName.SectionProgramName7, SubsetInfo.Id)
            If Not ProcessButtons Is Nothing AndAlso ProcessButtons.Count > 0 Then

                ' The control's handler is attached to the helper, and each bar item's click goes
                ' to the helper. A click on a subset button therefore ends in
                ' ProcessButtons_OnProcessButtonClick for the focused row.
                AddHandler oProcessButtons.OnProcessButtonClick, AddressOf ProcessButtons_OnProcessButtonClick

                For Each oBarButtonInfo As CLS_ProcessButtons.ProcessBarButtonItem In ProcessButtons
                    AddHandler oBarButtonInfo.ItemClick, AddressOf oProcessButtons.BarButtonInfo_ItemClick
                Next

            End If

        Catch ex As Exception
            ' The rethrown error reaches LoadSubsetData's catch only after Finally has raised the
            ' event.
            Throw New Exception(String.Format("LoadSubsetProcessButtons: {0}", ex.Message))
        Finally
            If ProcessButtons Is Nothing Then ProcessButtons = New List(Of CLS_ProcessButtons.ProcessBarButtonItem)
            ' Raised on every path, including after an exception, so the host always receives the
            ' current list.
            RaiseEvent OnSubsetProcessButtonsLoad(ProcessButtons)
        End Try
    End Sub
#End Region

End Class
End Namespace
