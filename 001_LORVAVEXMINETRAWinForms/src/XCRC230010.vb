' Lists CRM client companies in a DevExpress grid, one saved view at a time, and opens the forms
' that add, edit, delete, schedule or log calls for the focused client. On the first activation
' the form loads the client book, the CRM configuration, the list of views and the extra process
' buttons. Choosing a view reloads the grid, rebuilds its columns and reapplies the count summary
' and filters. Most button handlers are guarded by the shared bEnableEvents flag and a wait
' cursor, and their Finally blocks restore both. Process buttons are built at run time from stored
' button records and pass fields of the focused client's document to a process.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports System.IO
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer

Public Class XCRC230010
    ''' <summary>
    ''' Book record for "eClient", loaded once in the Activated handler; the delete handler acts
    ''' only when it is set and its Id is positive.
    ''' </summary>
    Private ClientBook As CLS_BookInfo
    Private Const ClientBookName As String = "eClient"
    ''' <summary>
    ''' CRM settings read on activation; only AllowFrontReplication is consulted, to decide whether
    ''' Delete stays enabled.
    ''' </summary>
    Private CRMGeneralConfig As CLS_GeneralConfigInfo
    ''' <summary>
    ''' Document of the focused client, rebuilt on every process-button click so the parameters read
    ''' from it match the current row.
    ''' </summary>
    Private ClientDocument As CLS_Book_Document
    Private ContactDataset As CoreFoundation.eBook.BusinessLayer.CLS_BookDataset
    Private bContactNewRow As Boolean = False
    Private RPGeneralConfig As CoreFoundation.eBook.BusinessLayer.CLS_BookDataset
    Private WelraviaGeneralConfig As CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration
    ''' <summary>
    ''' ProgramName and SectionName together select which stored buttons LoadAdditionalProcess turns
    ''' into process buttons.
    ''' </summary>
    Const ProgramName As String = "CRM"
    Const SectionName As String = "ClientManagement"

#Region "Events"

    ''' <summary>
    ''' Runs the one-time setup: bStart is cleared on the first pass, so later activations return at
    ''' once. Order matters: the book must exist before anything else loads, and the views must be
    ''' loaded before TotalRecords can find grid columns.
    ''' </summary>
    Private Sub xCRC100011_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Not bStart Then Exit Sub

        bStart = False

        If bEnableEvents Then
            Try
                ' Shows the form before the slow loading starts, so the wait cursor and status
                ' messages are visible while it runs.
                Me.Show()
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                'Nombre del formulario.
                FormNameBarStaticItem.Caption = Me.Name

                ' Si es un usuario de nivel mayor a 1, no se permite ingresar, editar o eliminar registros.
                If Not LORVAVEX.EVRERA.GLOBAL.gUsuario Is Nothing Then
                    ' Only level 1 keeps Add and Delete; Edit, calls and follow-ups stay enabled
                    ' for every level. With no logged-in user, all buttons stay enabled.
                    With LORVAVEX.EVRERA.GLOBAL.gUsuario
                        If .Nivel <> 1 Then
                            AddBarButtonItem.Enabled = False
                            DeleteBarButtonItem.Enabled = False
                        End If
                    End With
                End If

                ' Obtenemos la configuración.
                SetProgramMessage("Obteniendo la configuración del book de clientes...")

                Dim busClientBook As New CLS_Book
                ClientBook = busClientBook.GetBook(ClientBookName)

                ' A non-positive Id means the book was not found. The form closes, and the Finally
                ' block still resets the message, the cursor and bEnableEvents.
                If ClientBook.Id <= 0 Then
                    MessageBox.Show(String.Format("No fue posible encontrar la información del book de {0}", ClientBookName))
                    Me.Close()
                    Exit Sub
                End If

                CRMGeneralConfig = CoreFoundation.CRM.BusinessLayer.CLS_GeneralConfigBAL.GetEntityObject()
                ' Delete stays enabled only when it already was and front replication is off. For
                ' example, a level 1 user with AllowFrontReplication = True loses the Delete
                ' button.
                DeleteBarButtonItem.Enabled = DeleteBarButtonItem.Enabled AndAlso Not CRMGeneralConfig.AllowFrontReplication

                ' Cargamos las vistas.
                LoadClientSubsets()

                'Cargamos los registros totales.
                TotalRecords()

                'Cargamos los procesos
                If Not LoadAdditionalProcess() Then
                    ' LoadAdditionalProcess also returns False after an error it has already
                    ' reported, so the group is hidden in that case too.
                    ProcessesRibbonPageGroup.Visible = False
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("xCRC100011_Activated: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Passing 0 to the edit form asks for a new client. The grid reloads only when the form
    ''' returns OK, so a cancelled form leaves the current data untouched.
    ''' </summary>
    Private Sub AddBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                'Agregamos un nuevo registro de cliente. Si el usuario ingreso un registro, entonces
                'recargamos los datos.
                If CRM.MenuOptions.PerformClientEditForm(0) = DialogResult.OK Then
                    LoadData()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("NewClientBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub EditClientBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                ' Both checks are needed: DataRowCount rules out an empty grid, and a negative
                ' data-source index means the focus is on a non-data row such as a group row.
                If ClientGridView.DataRowCount > 0 Then
                    If ClientGridView.GetFocusedDataSourceRowIndex >= 0 Then
                        'Cargamos la pantalla de edicion para el cliente actualmente seleccionado.
                        If CRM.MenuOptions.PerformClientEditForm(ClientGridView.GetFocusedRowCellValue("Id")) = DialogResult.OK Then
                            LoadData()
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("EditClientBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub RegisterCallBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RegisterCallBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                ' Exit Sub inside the Try still runs the Finally block, so the cursor and
                ' bEnableEvents are restored on these early exits too.
                If ClientGridControl.DataSource Is Nothing Then Exit Sub
                If ClientGridView.GetFocusedDataSourceRowIndex < 0 Then Exit Sub
                'Cargamos la pantalla de registro de llamada para el cliente seleccionado.
                Using xSCC150011 As New LORVAVEX.MINETRA.WinForms.Schedule.Forms.xSCC150011
                    With xSCC150011
                        'Mandamos el código del usuario.
                        .UserId = LORVAVEX.EVRERA.Global.gUsuario.ID
                        ' The call form gets the client Id as HelpId1 and the trade name
                        ' (NombreComercial) as Help1Answer.
                        .HelpId1 = ClientGridView.GetFocusedRowCellValue("Id")
                        .Help1Answer = ClientGridView.GetFocusedRowCellValue("NombreComercial")
                        .ShowDialog()
                    End With
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("RegisterCallBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub AddFollowUpBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles FollowUpBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If ClientGridControl.DataSource Is Nothing Then Exit Sub
                If ClientGridView.GetFocusedDataSourceRowIndex < 0 Then Exit Sub
                'Cargamos la pantalla de calendarización para el cliente seleccionado.
                'Obtenemos la configuración de la agenda.
                Dim busScheduleConfig As New internalBooks.CLS_ScheduleConfigBAL
                Dim scheduleConfigInfo As CLS_ScheduleConfigInfo = busScheduleConfig.GetScheduleConfig("AgendaCRM")
                ' The follow-up form cannot work without the "AgendaCRM" schedule configuration. A
                ' missing one raises an exception that the Catch below shows to the user.
                If scheduleConfigInfo Is Nothing Then Throw New Exception("No ha configurado la agenda del CRM [AgendaCRM]. Ejecute la verificacion de tablas de minetra.")

                Using xSCC140011 As New LORVAVEX.MINETRA.WinForms.Schedule.Forms.xSCC140011
                    With xSCC140011
                        .InitialScheduleConfiguration = scheduleConfigInfo
                        'Mandamos el codigo del usuario autenticado.
                        .UserId = LORVAVEX.EVRERA.GLOBAL.gUsuario.ID
                        ' Unlike the call form, Help1Answer receives the client Id here, not the
                        ' trade name.
                        .Help1Answer = ClientGridView.GetFocusedRowCellValue("Id")
                        .ShowDialog()
                    End With
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("AddFollowUpBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub FollowUpHistoryBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles FollowUpHistoryBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If ClientGridControl.DataSource Is Nothing Then Exit Sub
                If ClientGridView.GetFocusedDataSourceRowIndex < 0 Then Exit Sub

                'Cargamos la pantalla del historial de seguimientos realizados para el cliente
                'actualmente seleccionado.
                Using xSCC100011 As New LORVAVEX.MINETRA.WinForms.Schedule.Forms.xSCC100011
                    With xSCC100011
                        ' Limits the history to this client; for Id 42 the filter reads "idhelp1 =
                        ' 42".
                        .DesiredFilter = String.Format("idhelp1 = {0}", ClientGridView.GetFocusedRowCellValue("Id"))
                        .GridTitle = String.Format("Historial de seguimientos realizados a {0}", ClientGridView.GetFocusedRowCellValue("NombreComercial"))
                        .ShowDialog()
                    End With
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("FollowUpHistoryBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub ExcelExportBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If ClientGridControl.DataSource Is Nothing Then Exit Sub
                ' Nothing is exported when the current view has no rows.
                If ClientGridView.RowCount <= 0 Then Exit Sub
                'Exportamos los clientes a Excel.
                SetProgramMessage("Generando el archivo de excel...")
                ' Exports what the grid control currently holds, so the selected view's columns
                ' and rows are what appear in the file.
                Common.Classes.CLS_Excel.ExportAndOpenExcelFile(ClientGridControl)

            Catch ex As Exception
                MessageBox.Show(String.Format("ExcelExportBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub DeleteClientBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If ClientGridControl.DataSource Is Nothing Then Exit Sub
                If ClientGridView.GetFocusedDataSourceRowIndex < 0 Then Exit Sub
                'Eliminamos el cliente actualmente seleccionado.
                If MessageBox.Show(String.Format("¿Confirma que desea eliminar la empresa {0}?", ClientGridView.GetFocusedRowCellValue("NombreComercial")), "Pregunta",
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' ClientBook is set only when activation found the book, so this check skips
                    ' the delete if that step failed.
                    If ClientBook IsNot Nothing AndAlso ClientBook.Id > 0 Then

                        SetProgramMessage("Eliminando la empresa seleccionada...")
                        ' A document bound to the client book and positioned on the focused Id is
                        ' what Delete removes.
                        Dim ClientDocument As New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(ClientBook)
                        ClientDocument.SetNumDocto(ClientGridView.GetFocusedRowCellValue("Id"))

                        ' The inner Try shows the raw error and skips the reload, so after a
                        ' failed delete the grid keeps its current rows.
                        Try
                            ClientDocument.Delete()

                            MessageBox.Show("Empresa borrada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            'Recargamos los datos.
                            LoadData()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("DeleteClientBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub ClientGridControl_DoubleClick(sender As Object, e As EventArgs) Handles ClientGridView.DoubleClick
    End Sub

    ''' <summary>
    ''' Has no Handles clause; LoadAdditionalProcess attaches it to each process button it creates,
    ''' and the button's Tag carries the CLS_ButtonInfo to run.
    ''' </summary>
    Private Sub ProcessesButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                Dim processButtonItem As DevExpress.XtraBars.BarButtonItem = e.Item
                Dim buttonInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo = processButtonItem.Tag
                'Obtenemos el codigo del registro actualmente seleccionado.
                Dim iContactId As Integer = Convert.ToInt64(ClientGridView.GetFocusedRowCellValue("Id"))
                If iContactId > 0 Then
                    SetProgramMessage("Obteniendo la informacion de la empresa...")
                    ' Fetches the book again and loads the focused client's document, whose dtEnc
                    ' table supplies the parameter values below.
                    ClientDocument = New CLS_Book_Document(
                        New CLS_Book().GetBook(ClientBookName)
                    )
                    ClientDocument.SetNumDocto(iContactId)

                    'Hashtable que se mandara al proceso, con el fin de llenar los datos automaticamente.
                    SetProgramMessage("Cargando los parametros...")
                    Dim hs As Hashtable = New Hashtable
                    'Obtenemos los datos que se enviaron desde la pantalla principal (parametros).
                    Dim sParameters() As String = buttonInfo.ExeParameters.Trim.Split(" ")

                    If sParameters IsNot Nothing AndAlso sParameters.Count > 0 Then
                        For Each parameter As String In sParameters
                            If Not String.IsNullOrEmpty(parameter) Then
                                ' A name written in brackets keeps its brackets in the key. For
                                ' "[NombreComercial] Telefono", the keys become
                                ' "[NombreComercial]" and "Telefono", each mapped to that column's
                                ' value in the first dtEnc row.
                                Dim bReplace As Boolean = InStr(parameter, "]") > 0

                                parameter = parameter.Replace("[", "")
                                parameter = parameter.Replace("]", "")

                                If Not String.IsNullOrEmpty(parameter) Then
                                    ' Names that are not columns of the document header are
                                    ' skipped silently. Hashtable.Add raises on a repeated key, so
                                    ' a name listed twice ends in the Catch message.
                                    If ClientDocument.dtEnc.Columns.Contains(parameter) Then
                                        hs.Add(IIf(bReplace, String.Format("[{0}]", parameter), parameter), ClientDocument.dtEnc.Rows(0).Item(parameter))
                                    End If
                                End If
                            End If
                        Next
                    End If

                    ' The client Id is always sent under both keys, whatever the button's
                    ' parameters list.
                    hs.Add("IdEmpresa", iContactId)
                    hs.Add("ClientId", iContactId)

                    'Ejecutamos el proceso.
                    Dim process As New eBook.CLS_Process
                    process.ExecuteProcess(buttonInfo, hs)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("ProcessButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub PrintPreviewBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")
                ' Previews the grid as it currently appears, with the active view, filters and
                ' summary.
                ClientGridControl.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(String.Format("PrintPreviewBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub ClientTreeBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ClientTreeBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                'Creamos un objeto de tipo opcion del menu (para no mandar llamar el formulario directamente).
                Dim MenuOptions As New CRM.MenuOptions("AB")
                MenuOptions.PerformOption()
            Catch ex As Exception
                MessageBox.Show(String.Format("ClientTreeBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Unlike the button handlers, this one does not check bEnableEvents. It also fires when
    ''' LoadClientSubsets sets the default view during activation, which is how the first view gets
    ''' loaded.
    ''' </summary>
    Private Sub ViewBarEditItem_EditValueChanged(sender As Object, e As EventArgs) Handles ViewBarEditItem.EditValueChanged
        Try
            LoadData()
            ' Views differ in their columns, so the columns are regenerated from the new table.
            ' TotalRecords then reapplies the summary and filter settings, which new columns do
            ' not carry.
            ClientGridControl.RefreshDataSource()
            ClientGridView.PopulateColumns(TryCast(ClientGridControl.DataSource, DataTable))
            TotalRecords()
        Catch ex As Exception
            MessageBox.Show(String.Format("ViewBarEditItem_EditValueChanged: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub FilterBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles FilterBarButtonItem.ItemClick
        'Mostramos el panel de filtro.
        ClientGridView.ShowFindPanel()
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Fills the grid with the rows of the view chosen in ViewBarEditItem. A missing, non-numeric
    ''' or non-positive selection leaves the grid unchanged. Errors are shown here instead of being
    ''' raised, so callers carry on after a failed load.
    ''' </summary>
    Private Sub LoadData()
        Try
            If ViewBarEditItem.EditValue IsNot Nothing AndAlso IsNumeric(ViewBarEditItem.EditValue) Then
                If CType(ViewBarEditItem.EditValue, Integer) <= 0 Then Exit Sub

                SetProgramMessage("Cargando los datos de la vista seleccionada.")
                'Obtenemos la informacion de la vista seleccionada.
                Dim iIdClientSubset As Integer = CType(ViewBarEditItem.EditValue, Integer)
                Dim clientSubsetInfo As CLS_ClientSubsetInfo =
                    CoreFoundation.CRM.BusinessLayer.CLS_ClientSubsetBAL.GetEntityObject(iIdClientSubset)

                ' A view id with no matching record, or one whose Id is not positive, is reported
                ' as not found rather than loading an empty grid.
                If clientSubsetInfo IsNot Nothing AndAlso clientSubsetInfo.Id > 0 Then
                    Dim dt As DataTable =
                        CoreFoundation.CRM.BusinessLayer.CLS_ClientSubsetBAL.GetViewTable(clientSubsetInfo)
                    ClientGridControl.DataSource = dt
                Else
                    Throw New Exception("No fue posible encontrar la vista seleccionada.")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub LoadClientSubsets()
        Try
            SetProgramMessage("Cargando la configuración de la vista...")

            ' The help table's first column holds the view id used as the value, and its second
            ' holds the name the user sees.
            Dim dt As DataTable = CoreFoundation.CRM.BusinessLayer.CLS_ClientSubsetBAL.GetSimpleHelpTable()
            With ViewRepositoryItemLookUpEdit
                .DataSource = dt
                .DisplayMember = dt.Columns(1).ColumnName
                .ValueMember = dt.Columns(0).ColumnName
            End With

            ' Selecting the first row makes it the default view; the EditValueChanged handler then
            ' loads its data.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                'Mostramos la primera vista (por default).
                ViewBarEditItem.EditValue = dt.Rows(0).Item(dt.Columns(0).ColumnName)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the records under the first column and sets every column's auto-filter to "contains",
    ''' so typing part of a value in the filter row matches it. It does nothing while the grid has
    ''' no columns.
    ''' </summary>
    Private Sub TotalRecords()
        Try
            Dim m_iLimit As Integer
            Dim m_iColumnIndex As Integer
            'Validamos que el Dataview tenga columnas.
            If ClientGridView.Columns.Count > 0 Then
                'Asignamos a la primera columna el Itemsummary como Contador.
                ClientGridView.Columns(0).SummaryItem.FieldName =
                    ClientGridView.Columns(0).FieldName
                'Asignamos el Formato de la etiqueta.
                ClientGridView.Columns(0).SummaryItem.DisplayFormat =
                    "Registros {0}"
                'Asignamos la suma del Item Contador.
                ClientGridView.Columns(0).SummaryItem.SummaryType =
                    DevExpress.Data.SummaryItemType.Count
                'Asignamos a variable el # de columnas del grid.
                m_iLimit = Convert.ToInt32(ClientGridView.Columns.Count)
                'Recorremos las columnas para asignarle las Condiciones de Filtro.
                For m_iColumnIndex = 0 To m_iLimit - 1
                    ClientGridView.Columns(m_iColumnIndex).OptionsFilter.
                        AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
                Next m_iColumnIndex
            Else
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one ribbon button per stored button record that matches this program and section. It
    ''' returns True when at least one record was found and False otherwise, including after a
    ''' reported error, since the Catch leaves the result at its default.
    ''' </summary>
    Private Function LoadAdditionalProcess() As Boolean
        Try
            Dim buttonInfoObj As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo
            With buttonInfoObj
                .ProgramName = ProgramName
                .ProgramSectionName = SectionName
            End With

            Dim buttonBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_Button()
            ' The filled ProgramName and ProgramSectionName act as the search criteria for FindBy.
            Dim buttonInfoList As List(Of CLS_ButtonInfo) = buttonBAL.FindBy(buttonInfoObj)

            If buttonInfoList IsNot Nothing AndAlso buttonInfoList.Count > 0 Then
                Dim i As Integer = 0
                Dim img() As Byte

                For Each buttonInfoObj In buttonInfoList
                    'Obtenemos los botones asociados a cada usuario.
                    If buttonInfoObj IsNot Nothing AndAlso buttonInfoObj.Id > 0 Then
                        ' The image count before loading is compared later to tell whether this
                        ' button got an icon.
                        Dim iImageCount As Integer = LargeImageCollection.Images.Count
                        ' A local icon file is used when it exists. Otherwise the icon bytes are
                        ' downloaded by button Id, and an empty or missing download adds no image.
                        If Not System.IO.File.Exists(buttonInfoObj.IconPath) Then
                            img = buttonBAL.DownloadIconImageFile(buttonInfoObj.Id)
                            If img IsNot Nothing AndAlso img.Length > 0 Then
                                LargeImageCollection.AddImage(Image.FromStream(New MemoryStream(img)))
                            End If
                        Else
                            LargeImageCollection.AddImage(Image.FromFile(buttonInfoObj.IconPath))
                        End If
                        'Creamos el boton asociado.
                        Dim processButtonItem As New DevExpress.XtraBars.BarButtonItem
                        With processButtonItem
                            .Caption = buttonInfoObj.Prompt
                            .Description = buttonInfoObj.Description
                            ' The counter also advances for skipped records. With three records
                            ' where the second has no Id, the buttons are named Button0 and
                            ' Button2.
                            .Name = "Button" & i
                            ' Points at the last image in the collection. When no icon was added
                            ' for this button, it shows no image.
                            .LargeImageIndex = If(LargeImageCollection.Images.Count > iImageCount, LargeImageCollection.Images.Count - 1, -1)
                            .Tag = buttonInfoObj
                        End With

                        ' The handler is attached here because the buttons do not exist at design
                        ' time.
                        ProcessesRibbonPageGroup.ItemLinks.Add(processButtonItem)
                        AddHandler processButtonItem.ItemClick, AddressOf ProcessesButtonItem_ItemClick
                    End If

                    i += 1
                Next

                LoadAdditionalProcess = True
            Else
                ProcessesRibbonPageGroup.Visible = False
                LoadAdditionalProcess = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

#End Region

#Region "TESTS - REPLICACION MASIVA"

    ''' <summary>
    ''' Walks the data rows from the focused one to the last. For each row it builds a Replicacion
    ''' for that row's Id and calls GetValores. It checks neither bEnableEvents nor a confirmation.
    ''' </summary>
    Private Sub btnReplicarTodos_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnReplicarTodos.ItemClick
        ' A negative handle, such as a group row or no focus, is clamped to 0, so the walk then
        ' starts at the first row.
        Dim pos As Integer = Math.Max(0, ClientGridView.FocusedRowHandle)
        For i = pos To ClientGridView.DataRowCount - 1

            Dim cr As New Replicacion
            Dim c As New Object

            c = ClientGridView.GetRowCellValue(i, "Id")
            ' Moves the focus to each row as it is processed, so the grid shows which client is
            ' being handled.
            ClientGridView.FocusedRowHandle = i

            cr.ClientId = Convert.ToInt32(c.ToString())
            cr.GetValores()


            ' Lets the form repaint and stay responsive between rows while the loop runs on the UI
            ' thread.
            Application.DoEvents()
        Next

    End Sub

#End Region

End Class
