' Shows and works on the records of one integrator configuration. LoadControl reads the
' configuration and its book and fills the host's view list. Choosing a view is expected to reach
' LoadData through the host's EditValueChanged; otherwise LoadControl loads the book's table
' itself. LoadData either drives a reused CLS_Subset bound to the grid or binds a plain table.
' Edit, delete, call, follow-up and process actions all take the focused record's id from
' SelectedId. The schedule configuration is read once and cached, and the grid layout is restored
' and saved under the configuration id.
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

Namespace eBook.Controls
''' <summary>
''' Company follow-up of an integrator configuration (version 1, CLS_IntegradorConfigBAL), hosted by
''' xEBC860010: the records of the configured book, or of the subset chosen in the view list, in a
''' master/detail grid, with the add/edit form (xEBC850010), calls, follow-ups and their history,
''' process buttons, Excel export and print preview. Set idConfigIntegrador and the host's bar items,
''' then call LoadControl.
''' </summary>
Public Class CTRL_SeguimientoEmpresas

    ''' <summary>
    ''' Starts empty and is replaced in LoadControl; LoadData, the schedule lookup and the follow-up
    ''' group visibility all read it.
    ''' </summary>
    Private IntegradorConfig As New CLS_IntegradorConfigInfo
    Private IntegradorBook As CoreFoundation.eBook.EntityObjects.CLS_BookInfo
    ''' <summary>
    ''' Created on the first subset load and reused, so a later view change only swaps Subset and
    ''' Book and reloads.
    ''' </summary>
    Private SubsetWinForms As CLS_Subset
    ''' <summary>
    ''' Filled by the first LoadScheduleConfiguration and kept for every later call, form and
    ''' configuration read.
    ''' </summary>
    Private m_ScheduleConfigInfo As CLS_ScheduleConfigInfo

    ''' <summary>
    ''' Id of the integrator configuration; set before LoadControl.
    ''' </summary>
    Public Property idConfigIntegrador As Integer
    Public Property ProgramMessageBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public Property Filterbar As DevExpress.XtraBars.Bar
    Public Property FollowUpRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Public Property ProcessesRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' The host's view list: the subsets joined to the configuration (SubconjuntoId, SubconjuntoName).
    ''' </summary>
    Public Property ViewBarEditItem As DevExpress.XtraBars.BarEditItem
    Public Property ViewRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit

    ''' <summary>
    ''' Reads the configuration and its book, fills the view list (choosing the first view loads its
    ''' data through the host's EditValueChanged) and, with no view, shows the book's records.
    ''' </summary>
    Public Sub LoadControl()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Host items left unset are replaced by new, unattached objects, so later code can use
            ' them without null checks; they appear nowhere on screen.
            If IsNothing(Me.Filterbar) Then Me.Filterbar = New DevExpress.XtraBars.Bar
            If IsNothing(Me.ViewBarEditItem) Then Me.ViewBarEditItem = New DevExpress.XtraBars.BarEditItem
            If IsNothing(Me.ViewRepositoryItemLookUpEdit) Then Me.ViewRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
            If IsNothing(Me.FollowUpRibbonPageGroup) Then Me.FollowUpRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup

            SetProgramMessage("Carga la configuración del IntegradorConfig...")
            ' A missing configuration throws, so the load ends in the Catch with a message and the
            ' cursor is restored in Finally.
            IntegradorConfig = New CLS_IntegradorConfigBAL().GetEntityObject(idConfigIntegrador)
            If IntegradorConfig Is Nothing Then Throw New Exception(String.Format("No se encontró la configuración del integrador [{0}].", idConfigIntegrador))
            IntegradorBook = New CoreFoundation.eBook.BusinessLayer.CLS_Book().GetBook(IntegradorConfig.BookId)
            If Not String.IsNullOrWhiteSpace(IntegradorConfig.Nombre) Then ClientGridView.ViewCaption = IntegradorConfig.Nombre.Trim()

            SetProgramMessage("Cargando la configuración de la vista...")
            Dim Views As DataTable = New CLS_SubConjuntosIntegradorBAL().getSimpleTableByIdConfig(idConfigIntegrador)
            ViewRepositoryItemLookUpEdit.DataSource = Views
            ViewRepositoryItemLookUpEdit.DisplayMember = "SubconjuntoName"
            ViewRepositoryItemLookUpEdit.ValueMember = "SubconjuntoId"
            ' Setting EditValue relies on the host's EditValueChanged to call
            ' ViewBarEditItem_EditValueChanged. When it does, the grid already has a data source
            ' and the next check skips a second load.
            If Views IsNot Nothing AndAlso Views.Rows.Count > 0 Then ViewBarEditItem.EditValue = Views.Rows(0)("SubconjuntoId")
            ' Covers a configuration with no views, or a host that did not load data on the view
            ' change: the book's own table is shown.
            If ClientGridControl.DataSource Is Nothing Then LoadData()

            TotalRecords()
            ' UsarAgenda decides whether the calls and follow-ups group is offered at all.
            FollowUpRibbonPageGroup.Visible = IntegradorConfig.UsarAgenda
        Catch ex As Exception
            MessageBox.Show(String.Format("LoadControl: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the user's column layout of the grid for this configuration.
    ''' </summary>
    Public Sub UnloadControl()
        ' The key is control name, grid name and configuration id, the same one RestoreLayout uses
        ' in LoadData, so each configuration keeps its own columns.
        Common.Classes.CLS_ControlsLayouts.SaveLayout(MyBase.Name, ClientGridView.Name, CStr(idConfigIntegrador), ClientGridView)
    End Sub

    ''' <summary>
    ''' Loads the subset chosen in the view list, or the records of the configured book when none is
    ''' chosen. The columns are built again (and the saved layout applied) only when lCreateGridStyle.
    ''' </summary>
    Public Sub LoadData(Optional ByVal lCreateGridStyle As Boolean = True)
        Try
            SetProgramMessage("Cargando los datos de la vista seleccionada.")
            Dim SubsetId As Integer = 0
            ' An empty or non-numeric view value leaves SubsetId at 0, which takes the book-table
            ' branch.
            If ViewBarEditItem IsNot Nothing AndAlso IsNumeric(ViewBarEditItem.EditValue) Then SubsetId = CInt(ViewBarEditItem.EditValue)
            If SubsetId > 0 Then
                Dim oSubsetInfo As CLS_SubsetInfo = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet().GetSubSetConfiguration(SubsetId)
                If oSubsetInfo Is Nothing Then Throw New Exception("No fue posible encontrar la vista seleccionada.")
                If SubsetWinForms Is Nothing Then
                    SubsetWinForms = New CLS_Subset With {.FilterBar = Filterbar, .SubsetGridView = ClientGridView, .SubsetGridViewDet = ClientGridViewDET, .SearchBarButtonItem = Nothing}
                End If
                SubsetWinForms.Subset = oSubsetInfo
                SubsetWinForms.Book = IntegradorBook
                SubsetWinForms.AutoSummaryTypeNum = IntegradorConfig.AutoSummaryTypeNum
                ' With lCreateGridStyle False the existing columns stay, which is how reloads
                ' after a delete or a process keep the user's arrangement.
                If lCreateGridStyle Then SubsetWinForms.CreateGridStyle()
                If oSubsetInfo.SourceDetail AndAlso lCreateGridStyle Then SubsetWinForms.CreateGridStyleDetail()
                SubsetWinForms.LoadStaticFilters()
                ' Static filters are applied first; a subset that asks filter questions loads no
                ' data here.
                If Not SubsetWinForms.HasFilterQuestions Then
                    ' The detail source is loaded before the master source when the subset has
                    ' one.
                    If oSubsetInfo.SourceDetail Then SubsetWinForms.LoadDataSourceDetail()
                    SubsetWinForms.LoadDataSource()
                End If
            Else
                ClientGridControl.DataSource = New CLS_IntegradorConfigBAL().GetViewTableIntegradorBook(IntegradorConfig.BookId)
                If lCreateGridStyle Then ClientGridView.PopulateColumns()
            End If
            ' The saved layout is applied only after fresh columns are built, since a reload keeps
            ' them anyway.
            If lCreateGridStyle Then Common.Classes.CLS_ControlsLayouts.RestoreLayout(MyBase.Name, ClientGridView.Name, CStr(idConfigIntegrador), ClientGridView)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            SetProgramMessage("")
        End Try
    End Sub

    Public Sub SearchClient()
        If ClientGridView.IsFindPanelVisible Then
            ClientGridView.HideFindPanel()
        Else
            ClientGridView.ShowFindPanel()
        End If
    End Sub

    Public Sub AddClient()
        OpenEditForm(0, Nothing)
    End Sub

    Public Sub EditClient()
        ' A negative focused data source index means no data row has focus, such as a group row,
        ' so nothing opens.
        If ClientGridView.DataRowCount > 0 AndAlso ClientGridView.GetFocusedDataSourceRowIndex >= 0 Then
            OpenEditForm(SelectedId(), ClientGridView.GetFocusedDataRow())
        End If
    End Sub

    ''' <summary>
    ''' Opens the company form of this configuration; it reloads this grid through ManagementForm
    ''' when it saves. Inside an MDI container it opens as a child, otherwise modal.
    ''' </summary>
    Private Sub OpenEditForm(ByVal ClientId As Integer, ByVal Row As DataRow)
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim EditForm As New Forms.xEBC850010
            With EditForm
                .idConfigIntegrador = idConfigIntegrador
                .ClientId = ClientId
                .RowSelected = Row
                ' TryCast gives Nothing when the hosting form is not xEBC860010, so the edit form
                ' then has no grid to reload.
                .ManagementForm = TryCast(Me.ParentForm, Forms.xEBC860010)
                ' Inside an MDI application the form becomes a non-modal child; otherwise
                ' ShowDialog blocks until it closes.
                If Me.ParentForm IsNot Nothing AndAlso Me.ParentForm.MdiParent IsNot Nothing Then .MdiParent = Me.ParentForm.MdiParent
                If .MdiParent IsNot Nothing Then
                    .Show()
                Else
                    .ShowDialog()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("EditClient: {0}", ex.Message))
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Public Sub DeleteClient()
        Try
            If ClientGridControl.DataSource Is Nothing OrElse ClientGridView.GetFocusedDataSourceRowIndex < 0 Then Exit Sub
            Dim Id As Integer = SelectedId()
            ' The question appears only for a positive id with the book loaded; answering No
            ' leaves the record and grid untouched.
            If Id > 0 AndAlso IntegradorBook IsNot Nothing AndAlso MessageBox.Show(String.Format("¿Confirma que desea eliminar el registro {0}?", Id), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                SetProgramMessage("Eliminando el regístro seleccionado...")
                Dim Document As New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(IntegradorBook)
                ' SetNumDocto picks the document by number before Delete removes it from the
                ' configured book.
                Document.SetNumDocto(Id)
                Document.Delete()
                MessageBox.Show("Regístro eliminado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Reloads the same view without rebuilding columns, so filters and layout stay.
                LoadData(False)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("DeleteClient: {0}", ex.Message))
        Finally
            SetProgramMessage("")
        End Try
    End Sub

    Public Sub RegisterCall()
        Try
            If ClientGridControl.DataSource Is Nothing OrElse ClientGridView.GetFocusedDataSourceRowIndex < 0 Then Exit Sub
            LoadScheduleConfiguration()
            Using RegisterCallForm As New Schedule.Forms.xSCC150011
                With RegisterCallForm
                    .InitialScheduleConfiguration = m_ScheduleConfigInfo
                    .UserId = gUsuario.ID
                    ' Here the record id goes in HelpId1 and the trade name in Help1Answer;
                    ' AddFollow passes the id as Help1Answer instead.
                    .HelpId1 = SelectedId()
                    .Help1Answer = CStr(ClientGridView.GetFocusedRowCellValue("NombreComercial"))
                    .ShowDialog()
                End With
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("RegisterCall: {0}", ex.Message))
        End Try
    End Sub

    Public Sub AddFollow()
        Try
            If ClientGridControl.DataSource Is Nothing OrElse ClientGridView.GetFocusedDataSourceRowIndex < 0 Then Exit Sub
            LoadScheduleConfiguration()
            Using AddFollowUp As New Schedule.Forms.xSCC140011
                With AddFollowUp
                    .InitialScheduleConfiguration = m_ScheduleConfigInfo
                    .UserId = gUsuario.ID
                    .Help1Answer = SelectedId()
                    .ShowDialog()
                End With
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("AddFollow: {0}", ex.Message))
        End Try
    End Sub

    Public Sub FollowUpHistory()
        Try
            If ClientGridControl.DataSource Is Nothing OrElse ClientGridView.GetFocusedDataSourceRowIndex < 0 Then Exit Sub
            LoadScheduleConfiguration()
            Using ScheduleHistoryForm As New Schedule.Forms.xSCC100011
                With ScheduleHistoryForm
                    .InitialScheduleConfiguration = m_ScheduleConfigInfo
                    ' The history is filtered on idhelp1, the column RegisterCall fills through
                    ' HelpId1.
                    .DesiredFilter = String.Format("idhelp1 = {0}", SelectedId())
                    .GridTitle = String.Format("Historial de seguimientos realizados a {0}", ClientGridView.GetFocusedRowCellValue("NombreComercial"))
                    .ShowDialog()
                End With
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("FollowUpHistory: {0}", ex.Message))
        End Try
    End Sub

    Public Sub Export2Excel()
        Try
            ' RowCount counts the rows the view shows, so a filter leaving none skips the export.
            If ClientGridControl.DataSource IsNot Nothing AndAlso ClientGridView.RowCount > 0 Then
                SetProgramMessage("Generando el archivo de excel...")
                Common.Classes.CLS_Excel.ExportAndOpenExcelFile(ClientGridControl)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Export2Excel: {0}", ex.Message))
        Finally
            SetProgramMessage("")
        End Try
    End Sub

    Public Sub Preview()
        Try
            SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")
            ClientGridControl.ShowPrintPreview()
        Catch ex As Exception
            MessageBox.Show(String.Format("Preview: {0}", ex.Message))
        Finally
            SetProgramMessage("")
        End Try
    End Sub

    Public Sub ClientTree()
        Try
            Dim ClientTreeOption As New CRM.MenuOptions("AB")
            ClientTreeOption.PerformOption()
        Catch ex As Exception
            MessageBox.Show(String.Format("ClientTree: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Runs a process button of the host (its Tag holds the CLS_ButtonInfo) for the focused record:
    ''' the parameters named in ExeParameters take the record's header values ("[Name]" keeps its
    ''' brackets as the key), then IdEmpresa and ClientId take its id.
    ''' </summary>
    Public Sub ProcessesButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            ' A Tag that is not a CLS_ButtonInfo makes CType throw, ending in the Catch message.
            Dim ButtonConfiguration As CLS_ButtonInfo = CType(e.Item.Tag, CLS_ButtonInfo)
            Dim Id As Integer = SelectedId()
            If Id > 0 AndAlso IntegradorBook IsNot Nothing Then
                SetProgramMessage("Obteniendo la informacion de la empresa...")
                Dim Document As New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(IntegradorBook)
                Document.SetNumDocto(Id)
                Dim hParameters As New Hashtable()
                ' Names are split on single spaces; "RFC [Nombre]" yields keys "RFC" and
                ' "[Nombre]", valued from header row 0 columns RFC and Nombre. Empty tokens from
                ' double spaces and names absent from the header are skipped.
                For Each parame As String In ButtonConfiguration.ExeParameters.Trim().Split(" "c)
                    Dim bShowField As Boolean = InStr(parame, "]") > 0
                    parame = parame.Replace("[", "").Replace("]", "")
                    If Not String.IsNullOrEmpty(parame) AndAlso Document.dtEnc.Columns.Contains(parame) Then
                        ' Hashtable.Add throws on a repeated key, so a name listed twice, or one
                        ' named IdEmpresa or ClientId, ends the run in the Catch.
                        hParameters.Add(If(bShowField, String.Format("[{0}]", parame), parame), Document.dtEnc.Rows(0)(parame))
                    End If
                Next
                hParameters.Add("IdEmpresa", Id)
                hParameters.Add("ClientId", Id)
                Dim executionEngine As New CLS_Process
                executionEngine.ExecuteProcess(ButtonConfiguration, hParameters)
                ' Only buttons marked UpdateAfterExecution reload, keeping the current columns.
                If ButtonConfiguration.UpdateAfterExecution Then LoadData(False)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ProcessButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
        End Try
    End Sub

    ''' <summary>
    ''' Called by the host on a view change; this reload rebuilds columns, and TotalRecords then
    ''' sets the footer again on the new first column.
    ''' </summary>
    Public Sub ViewBarEditItem_EditValueChanged()
        LoadData()
        TotalRecords()
    End Sub

    Public Sub FilterBarButtonItem_ItemClick()
        ClientGridView.ShowFindPanel()
    End Sub

    Private Sub ClientGridView_DoubleClick(sender As Object, e As EventArgs) Handles ClientGridView.DoubleClick
        EditClient()
    End Sub

    ''' <summary>
    ''' Id of the focused record: the book's table names it Id, a subset NUM_DOC.
    ''' </summary>
    Private Function SelectedId() As Integer
        ' The book table exposes Id and a subset exposes NUM_DOC, so the column is chosen by which
        ' one the grid has.
        Dim Column As String = If(ClientGridView.Columns.ColumnByFieldName("Id") IsNot Nothing, "Id", "NUM_DOC")
        Dim Value As Object = ClientGridView.GetFocusedRowCellValue(Column)
        ' No focused row or a non-numeric cell yields 0, which callers take as no selection.
        Return If(IsNumeric(Value), CInt(Value), 0)
    End Function

    ''' <summary>
    ''' The schedule of the configuration, or the system's one when it names none.
    ''' </summary>
    Private Sub LoadScheduleConfiguration()
        If m_ScheduleConfigInfo Is Nothing Then
            Dim oScheduleConfig As New CLS_ScheduleConfigBAL()
            ' A ScheduleId of 0 or less falls back to the schedule looked up by name.
            If IntegradorConfig.ScheduleId > 0 Then
                m_ScheduleConfigInfo = oScheduleConfig.GetScheduleConfig(IntegradorConfig.ScheduleId)
            Else
                m_ScheduleConfigInfo = oScheduleConfig.GetScheduleConfig("iAgendaSistema")
            End If
        End If
    End Sub

    ''' <summary>
    ''' A count of the records in the first column's footer, and "contains" auto filters.
    ''' </summary>
    Private Sub TotalRecords()
        If ClientGridView.Columns.Count > 0 Then
            ' A count summary on the first column; for 25 rows its footer reads "Registros 25".
            ClientGridView.Columns(0).SummaryItem.FieldName = ClientGridView.Columns(0).FieldName
            ClientGridView.Columns(0).SummaryItem.DisplayFormat = "Registros {0}"
            ClientGridView.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
            For i As Integer = 0 To ClientGridView.Columns.Count - 1
                ' Every column's auto-filter row then matches by containment instead of the
                ' default condition.
                ClientGridView.Columns(i).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
            Next
        End If
    End Sub

    Private Sub SetProgramMessage(ByVal Message As String)
        ' Without a host bar item, progress messages are dropped.
        If ProgramMessageBarStaticItem IsNot Nothing Then ProgramMessageBarStaticItem.Caption = Message
    End Sub

End Class
End Namespace
