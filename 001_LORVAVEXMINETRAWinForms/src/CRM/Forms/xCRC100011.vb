' Client management screen for the CRM. On first activation it loads the client book and the CRM
' settings, fills the view selector with client subsets, and adds one ribbon button for each
' configured extra process. Choosing a view loads that subset's table into the grid. The ribbon
' buttons then act on the focused row's "Id" and "NombreComercial" cells to add, edit, delete,
' schedule a call or follow-up, show history, export, preview or run a configured process. Most
' handlers share bEnableEvents as a guard: they return at once when it is False, clear it while
' they work, and set it back in Finally, so a second click made during the work is ignored.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.CRM.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA

Namespace CRM.Forms
Public Class xCRC100011
    ''' <summary>
    ''' Book definition fetched by name during activation. If it is missing or has Id &lt;= 0,
    ''' activation closes the form, and the delete handler refuses to run.
    ''' </summary>
    Private ClientBook As CLS_BookInfo
    Private Const ClientBookName As String = "eClient"
    ''' <summary>
    ''' Read once at activation; its AllowFrontReplication flag decides whether deletion stays
    ''' available.
    ''' </summary>
    Private CRMGeneralConfig As CLS_GeneralConfigInfo
    ''' <summary>
    ''' Rebuilt on every process-button click. Row 0 of its dtEnc table supplies the values passed
    ''' as process parameters.
    ''' </summary>
    Private ClientDocument As CLS_Book_Document
    Private ContactDataset As CLS_BookDataset
    Private bContactNewRow As Boolean = False
    Private RPGeneralConfig As CLS_BookDataset
    Private WelraviaGeneralConfig As CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration

    ''' <summary>
    ''' ProgramName and SectionName are the filter keys that select which button records
    ''' LoadAdditionalProcess turns into ribbon buttons.
    ''' </summary>
    Private Const ProgramName As String = "CRM"
    Private Const SectionName As String = "ClientManagement"

    Private Sub xCRC100011_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Setup runs only on the first activation, because bStart is cleared here. Later
        ' activations, such as returning from a dialog, skip everything.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                Try
                    ' Shows the form before the slower loads below, so the wait cursor and status
                    ' messages appear on a visible window.
                    Show()
                    bEnableEvents = False
                    Cursor = Cursors.WaitCursor
                    FormNameBarStaticItem.Caption = Name
                    If Not [GLOBAL].gUsuario Is Nothing Then
                        ' Only level 1 users keep Add and Delete. When gUsuario is Nothing, both
                        ' buttons keep their designer state.
                        If Not [GLOBAL].gUsuario.Nivel = 1 Then
                            AddBarButtonItem.Enabled = False
                            DeleteBarButtonItem.Enabled = False
                        End If
                    End If

                    SetProgramMessage("Obteniendo la configuración del book de clientes...")
                    ClientBook = (New CLS_Book).GetBook(ClientBookName)
                    ' The early Return skips the remaining setup, but Finally still restores the
                    ' cursor and bEnableEvents.
                    If ClientBook Is Nothing OrElse ClientBook.Id <= 0 Then
                        MessageBox.Show(String.Format("No fue posible encontrar la información del book de {0}", ClientBookName))
                        Close()
                        Return
                    End If
                    CRMGeneralConfig = CoreFoundation.CRM.BusinessLayer.CLS_GeneralConfigBAL.GetEntityObject()
                    ' Combining with the current Enabled value keeps the level check in force. A
                    ' level 1 user still loses Delete when replication is allowed.
                    DeleteBarButtonItem.Enabled = DeleteBarButtonItem.Enabled AndAlso Not CRMGeneralConfig.AllowFrontReplication
                    ' LoadClientSubsets sets the selector's EditValue, which raises
                    ' ViewBarEditItem_EditValueChanged and loads the first view's data before
                    ' TotalRecords runs here.
                    LoadClientSubsets()
                    TotalRecords()
                    ' LoadAdditionalProcess returns False when no buttons exist. An exception
                    ' inside it also ends with the Boolean default False, so the group is hidden
                    ' in both cases.
                    If Not LoadAdditionalProcess() Then
                        ProcessesRibbonPageGroup.Visible = False
                    End If

                Catch ex As Exception
                    MessageBox.Show(String.Format("xCRC100011_Activated: {0}", ex.Message))
                Finally
                    SetProgramMessage("")
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    Private Sub AddBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        If Not bEnableEvents Then Return
        Try
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            ' Passes client id 0. The edit handler passes the focused row's Id instead. The grid
            ' is reloaded only when the dialog returns OK.
            Dim editResult As DialogResult = MenuOptions.PerformClientEditForm(0)
            If editResult = System.Windows.Forms.DialogResult.OK Then
                LoadData()
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("NewClientBarLargeButtonItem_ItemClick: {0}", ex.Message))
        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    Private Sub EditClientBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        If Not bEnableEvents Then Return
        Try
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            ' Both checks are needed before reading the "Id" cell. DataRowCount covers an empty
            ' grid, and a negative source index means no data row is focused.
            If ClientGridView.DataRowCount > 0 Then
                Dim iSelectedRowIndex As Integer = ClientGridView.GetFocusedDataSourceRowIndex
                If iSelectedRowIndex >= 0 Then
                    Dim editResult As DialogResult = MenuOptions.PerformClientEditForm(CLng(ClientGridView.GetFocusedRowCellValue("Id")))
                    If editResult = System.Windows.Forms.DialogResult.OK Then
                        LoadData()
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("EditClientBarLargeButtonItem_ItemClick: {0}", ex.Message))
        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    Private Sub RegisterCallBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RegisterCallBarButtonItem.ItemClick
        If Not bEnableEvents Then Return
        Try
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            If Not ClientGridControl.DataSource Is Nothing Then
                Dim iSelectedRowIndex As Integer = ClientGridView.GetFocusedDataSourceRowIndex
                If iSelectedRowIndex >= 0 Then
                    Using frmCalendar2 As New Schedule.Forms.xSCC150011
                        With frmCalendar2
                            ' Reads gUsuario.ID directly. With no user set, this throws, the Catch
                            ' below shows the message, and no form opens.
                            .UserId = [GLOBAL].gUsuario.ID
                            ' The call form receives the client's Id as HelpId1 and its trade name
                            ' as Help1Answer.
                            .HelpId1 = CInt(ClientGridView.GetFocusedRowCellValue("Id"))
                            .Help1Answer = CStr(ClientGridView.GetFocusedRowCellValue("NombreComercial"))
                            .ShowDialog()
                        End With
                    End Using
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("RegisterCallBarLargeButtonItem_ItemClick: {0}", ex.Message))
        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    Private Sub AddFollowUpBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles FollowUpBarButtonItem.ItemClick
        If Not bEnableEvents Then Return
        Try
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            If Not ClientGridControl.DataSource Is Nothing Then
                Dim iSelectedRowIndex As Integer = ClientGridView.GetFocusedDataSourceRowIndex
                If iSelectedRowIndex >= 0 Then
                    Dim SCC_ConfigBal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleConfigBAL
                    ' A schedule configuration named "AgendaCRM" must exist. Otherwise the Throw
                    ' below reaches the outer Catch, and the follow-up form is never created.
                    Dim scheduleConfig As CLS_ScheduleConfigInfo = SCC_ConfigBal.GetScheduleConfig("AgendaCRM")
                    If scheduleConfig Is Nothing Then Throw New Exception("No ha configurado la agenda del CRM [AgendaCRM]. Ejecute la verificacion de tablas de minetra.")
                    Using frmCalendar As New Schedule.Forms.xSCC140011
                        With frmCalendar
                            .InitialScheduleConfiguration = scheduleConfig
                            .UserId = [GLOBAL].gUsuario.ID
                            ' Unlike the call form, the client's Id goes into Help1Answer here,
                            ' not a name.
                            .Help1Answer = CInt(ClientGridView.GetFocusedRowCellValue("Id"))
                            .ShowDialog()
                        End With
                    End Using
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("AddFollowUpBarLargeButtonItem_ItemClick: {0}", ex.Message))
        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    Private Sub FollowUpHistoryBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles FollowUpHistoryBarButtonItem.ItemClick
        If Not bEnableEvents Then Return
        Try
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            If Not ClientGridControl.DataSource Is Nothing Then
                Dim iSelectedRowIndex As Integer = ClientGridView.GetFocusedDataSourceRowIndex
                If iSelectedRowIndex >= 0 Then
                    Using frmCalendar As New Schedule.Forms.xSCC100011
                        With frmCalendar
                            ' The history form gets a filter text with the Id inserted. For
                            ' example, Id 42 gives "idhelp1 = 42", so only follow-ups linked to
                            ' that client are listed.
                            .DesiredFilter = String.Format("idhelp1 = {0}", ClientGridView.GetFocusedRowCellValue("Id"))
                            .GridTitle = String.Format("Historial de seguimientos realizados a {0}", ClientGridView.GetFocusedRowCellValue("NombreComercial"))
                            .ShowDialog()
                        End With
                    End Using
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("FollowUpHistoryBarLargeButtonItem_ItemClick: {0}", ex.Message))
        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    Private Sub ExcelExportBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick
        If Not bEnableEvents Then Return
        Try
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            ' Exports only when the grid has data and the view shows at least one row. The export
            ' works on the grid control as it is displayed.
            If Not ClientGridControl.DataSource Is Nothing AndAlso ClientGridView.RowCount > 0 Then
                SetProgramMessage("Generando el archivo de excel...")
                Common.Classes.CLS_Excel.ExportAndOpenExcelFile(ClientGridControl)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("ExcelExportBarLargeButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    Private Sub DeleteClientBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If Not bEnableEvents Then Return
        Try
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            If Not ClientGridControl.DataSource Is Nothing Then
                Dim iSelectedRowIndex As Integer = ClientGridView.GetFocusedDataSourceRowIndex
                If iSelectedRowIndex >= 0 Then
                    ' Deletion needs an explicit Yes. No leaves everything untouched and goes
                    ' straight to Finally.
                    If MessageBox.Show(String.Format("¿Confirma que desea eliminar la empresa {0}?", ClientGridView.GetFocusedRowCellValue("NombreComercial")), _
                                       "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                        If Not ClientBook Is Nothing AndAlso ClientBook.Id > 0 Then
                            SetProgramMessage("Eliminando la empresa seleccionada...")
                            ' A document object is built on ClientBook and pointed at the focused
                            ' Id before Delete, which removes that single record.
                            Dim DocumentBAL As New CLS_Book_Document(ClientBook)
                            DocumentBAL.SetNumDocto(CInt(ClientGridView.GetFocusedRowCellValue("Id")))
                            ' The inner Try shows the delete error as it is, without the handler
                            ' prefix. It also skips LoadData, so the row stays in the grid when
                            ' deletion fails.
                            Try
                                DocumentBAL.Delete()
                                MessageBox.Show("Empresa borrada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                LoadData()
                            Catch ex As Exception
                                MessageBox.Show(ex.Message)
                            End Try
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("DeleteClientBarLargeButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    Private Sub ClientGridControl_DoubleClick(sender As Object, e As EventArgs) Handles ClientGridView.DoubleClick
        ' A double click delegates to the Edit button, so it goes through the same guard and
        ' focused-row checks.
        EditBarButtonItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Shared handler for the buttons created in LoadAdditionalProcess. Each button's Tag holds the
    ''' CLS_ButtonInfo describing what to run.
    ''' </summary>
    Private Sub ProcessesButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Cursor = Cursors.WaitCursor
        Try
            Dim ClickedButton As DevExpress.XtraBars.BarButtonItem = CType(e.Item, DevExpress.XtraBars.BarButtonItem)
            Dim ButtonConfiguration As CLS_ButtonInfo = CType(ClickedButton.Tag, CLS_ButtonInfo)
            Dim iClientId As Integer = Convert.ToInt64(ClientGridView.GetFocusedRowCellValue("Id"))
            ' A focused Id of 0 or below runs nothing, and the handler goes straight to Finally.
            If iClientId > 0 Then
                SetProgramMessage("Obteniendo la informacion de la empresa...")
                ' The book is fetched again by name rather than reusing ClientBook. The client's
                ' document is then loaded so its header row can feed the parameters.
                ClientDocument = New CLS_Book_Document((New CLS_Book).GetBook(ClientBookName))
                ClientDocument.SetNumDocto(iClientId)
                SetProgramMessage("Cargando los parametros...")
                Dim hParameters As New Hashtable()
                ' armamos los parametros
                Dim strparameters As String() = ButtonConfiguration.ExeParameters.Trim().Split(" "c)
                If Not strparameters Is Nothing AndAlso strparameters.Count > 0 Then
                    For Each parame As String In strparameters
                        If Not String.IsNullOrEmpty(parame) Then
                            ' Only the closing bracket decides whether the key keeps brackets.
                            ' "[A]" and "A]" both become key "[A]", while "[A" becomes plain "A".
                            Dim bShowField As Boolean = InStr(parame, "]") > 0
                            parame = parame.Replace("[", "")
                            parame = parame.Replace("]", "")
                            ' A token is used only if a column with that name exists in dtEnc. Its
                            ' value comes from row 0. Hashtable.Add throws on a repeated key, so
                            ' the same token given twice ends in the Catch message.
                            If Not String.IsNullOrEmpty(parame) AndAlso Me.ClientDocument.dtEnc.Columns.Contains(parame) Then
                                hParameters.Add(IIf(bShowField, String.Format("[{0}]", parame), parame), Me.ClientDocument.dtEnc.Rows(0)(parame))
                            End If
                        End If
                    Next
                End If
                ' Both keys always carry the client Id. A parameter token already named IdEmpresa
                ' or ClientId would make these Add calls throw.
                hParameters.Add("IdEmpresa", iClientId)
                hParameters.Add("ClientId", iClientId)
                Dim executionEngine As New WinForms.eBook.CLS_Process
                executionEngine.ExecuteProcess(ButtonConfiguration, hParameters)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ProcessButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub PrintPreviewBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles _
        PrintPreviewBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Cursor = Cursors.WaitCursor
        Try
            SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")
            ' The preview shows the grid as currently displayed, with the active view's columns
            ' and any filter applied.
            ClientGridControl.ShowPrintPreview()
        Catch ex As Exception
            MessageBox.Show(String.Format("PrintPreviewBarLargeButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ClientTreeBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ClientTreeBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Cursor = Cursors.WaitCursor
        Try
            ' Delegates to the menu option "AB" through MenuOptions. This form does no loading or
            ' refreshing of its own around it.
            Dim ClientTreeOption As New MenuOptions("AB")
            ClientTreeOption.PerformOption()
        Catch ex As Exception
            MessageBox.Show(String.Format("ClientTreeBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            bEnableEvents = True
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ViewBarEditItem_EditValueChanged(sender As Object, e As EventArgs) Handles ViewBarEditItem.EditValueChanged
        Try
            ' LoadData replaces the DataSource. PopulateColumns then rebuilds the columns from the
            ' new table, so views with different schemas display correctly, and TotalRecords
            ' reapplies the footer count and filter mode to those new columns.
            LoadData()
            ClientGridControl.RefreshDataSource()
            ClientGridView.PopulateColumns(TryCast(ClientGridControl.DataSource, DataTable))
            TotalRecords()
        Catch ex As Exception
            MessageBox.Show(String.Format("ViewBarEditItem_EditValueChanged: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub FilterBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles FilterBarButtonItem.ItemClick
        ClientGridView.ShowFindPanel()
    End Sub

    ''' <summary>
    ''' Does nothing when the selector is empty, non-numeric or not positive, and the grid keeps its
    ''' previous data. An unknown subset Id raises the "view not found" exception, which the local
    ''' Catch shows, so callers never receive an error from here.
    ''' </summary>
    Private Sub LoadData()
        Try
            If Not ViewBarEditItem.EditValue Is Nothing AndAlso IsNumeric(ViewBarEditItem.EditValue) AndAlso _
                CInt(ViewBarEditItem.EditValue) > 0 Then
                SetProgramMessage("Cargando los datos de la vista seleccionada.")
                Dim SubsetId As Integer = CInt(ViewBarEditItem.EditValue)
                Dim ClientSubset As CLS_ClientSubsetInfo = CoreFoundation.CRM.BusinessLayer.CLS_ClientSubsetBAL.GetEntityObject(SubsetId)
                If Not ClientSubset Is Nothing AndAlso ClientSubset.Id > 0 Then
                    Dim ViewTable As DataTable = CoreFoundation.CRM.BusinessLayer.CLS_ClientSubsetBAL.GetViewTable(ClientSubset)
                    ClientGridControl.DataSource = ViewTable
                Else
                    Throw New Exception("No fue posible encontrar la vista seleccionada.")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Expects the help table to have the subset Id in column 0, used as the value, and its display
    ''' text in column 1.
    ''' </summary>
    Private Sub LoadClientSubsets()
        Try
            SetProgramMessage("Cargando la configuración de la vista...")
            Dim ViewClientSubsetValues As DataTable = CoreFoundation.CRM.BusinessLayer.CLS_ClientSubsetBAL.GetSimpleHelpTable()

            ' seteamos el repositorio
            ViewRepositoryItemLookUpEdit.DataSource = ViewClientSubsetValues
            ViewRepositoryItemLookUpEdit.DisplayMember = ViewClientSubsetValues.Columns(1).ColumnName
            ViewRepositoryItemLookUpEdit.ValueMember = ViewClientSubsetValues.Columns(0).ColumnName

            ' buscamos la primer vista y activamos esta.
            If Not ViewClientSubsetValues Is Nothing AndAlso ViewClientSubsetValues.Rows.Count > 0 Then
                ViewBarEditItem.EditValue = ViewClientSubsetValues.Rows(0)(ViewClientSubsetValues.Columns(0).ColumnName)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Puts a count summary on the first column, so for example 15 rows shows "Registros 15". It
    ''' also sets every column's auto-filter to Contains, so filter text matches any part of a cell.
    ''' </summary>
    Private Sub TotalRecords()
        Dim i As Integer
        Try
            If ClientGridView.Columns.Count > 0 Then
                ClientGridView.Columns(0).SummaryItem.FieldName = ClientGridView.Columns(0).FieldName
                ClientGridView.Columns(0).SummaryItem.DisplayFormat = "Registros {0}"
                ClientGridView.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                For i = 0 To Convert.ToInt32(ClientGridView.Columns.Count) - 1
                    ClientGridView.Columns(i).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
                Next i
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one ribbon button per button record matching ProgramName and SectionName. It returns
    ''' True whenever the list is non-empty, even if every entry is skipped.
    ''' </summary>
    Private Function LoadAdditionalProcess() As Boolean
        Try
            Dim buttonFilter As New CLS_ButtonInfo
            With buttonFilter
                .ProgramName = ProgramName
                .ProgramSectionName = SectionName
            End With
            Dim BLO_Button As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_Button
            Dim additionalProcesses As List(Of CLS_ButtonInfo) = BLO_Button.FindBy(buttonFilter)
            If Not additionalProcesses Is Nothing AndAlso additionalProcesses.Count > 0 Then
                Dim Cont As Integer = 0
                For Each additionalProcess As CLS_ButtonInfo In additionalProcesses
                    If Not additionalProcess Is Nothing AndAlso additionalProcess.Id > 0 Then
                        ' The image count is taken before any image is added, so the index set
                        ' below can tell whether this record contributed an image.
                        Dim iImageCount As Integer = LargeImageCollection.Images.Count
                        ' cargamos la imagen
                        If IO.File.Exists(additionalProcess.IconPath) Then
                            LargeImageCollection.AddImage(Image.FromFile(additionalProcess.IconPath))
                        Else
                            ' cargamos a mano el icono...
                            Dim iconData As Byte() = BLO_Button.DownloadIconImageFile(additionalProcess.Id)
                            ' When a record has neither an icon file nor icon data, no image is
                            ' added and the button gets no image.
                            If Not iconData Is Nothing AndAlso iconData.Length > 0 Then
                                Dim memstr As New IO.MemoryStream(iconData)
                                LargeImageCollection.AddImage(Image.FromStream(memstr))
                            End If
                        End If
                        Dim barimage As New DevExpress.XtraBars.BarButtonItem
                        With barimage
                            .Caption = additionalProcess.Prompt
                            .Description = additionalProcess.Description
                            ' Cont also advances for skipped records, so button names can have
                            ' gaps, such as Button0 followed by Button2.
                            .Name = "Button" & CStr(Cont)
                            ' If 5 images existed before and there are 6 now, the index is 5. If
                            ' the count stayed at 5, -1 leaves the button without an image.
                            .LargeImageIndex = If(LargeImageCollection.Images.Count > iImageCount, LargeImageCollection.Images.Count - 1, -1)
                            .Tag = additionalProcess
                        End With
                        Me.ProcessesRibbonPageGroup.ItemLinks.Add(barimage)
                        ' The handler is attached at runtime because these buttons do not exist at
                        ' design time. The button's Tag gives that handler its configuration.
                        AddHandler barimage.ItemClick, AddressOf ProcessesButtonItem_ItemClick
                    End If
                    Cont += 1
                Next
                Return True
            Else
                ProcessesRibbonPageGroup.Visible = False
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
End Class
End Namespace
