' Loads, refreshes and acts on the subset grid of the xEBC560013 form. It also turns configured
' buttons into ribbon process buttons and runs their processes with values taken from the grid
' rows. LoadDataSourceSubset handles the first load and UpdateGridData handles later refreshes.
' bEnableEvents decides which of the two runs. Both pass each UI step to
' SubsetWinForms.CallBack.FireEvent as a string key. SubsetActualSQLStatement is captured by the
' first load and handed back to SubsetWinForms before each refresh. Selection-based helpers read
' the checked rows when m_Subset.MultiSelect is True and only the focused row otherwise.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Enums
Imports System.IO
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports LORVAVEX.MINETRA.WinForms.Common
Imports System.Threading
Imports LORVAVEX.EVRERA.BackgroundTask
Imports DevExpress.XtraGrid.Views.Grid
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo

Namespace eBOOK.Forms
    Partial Public Class xEBC560013

#Region "FIELDS"

        ''' <summary>
        ''' Report answers and questions are copied from SubsetWinForms right after its data source
        ''' loads. They stay Nothing if that load is skipped or exits early.
        ''' </summary>
        Private m_ReportAnswers As Hashtable
        Private m_ReportAnswersDET As Hashtable
        Private m_ReportQuestions As List(Of CLS_ReportQuestionInfo)

#End Region

#Region "METHODS"

        ''' <summary>
        ''' Initial load of the subset. It runs only while bEnableEvents is False, the opposite of
        ''' UpdateGridData's guard, so each call goes to exactly one of the two paths. The guard
        ''' sits before the Try, so a skipped call fires no FINISHED event.
        ''' </summary>
        Private Sub LoadDataSourceSubset()

            If bEnableEvents = True Then
                Exit Sub
            End If

            Try

                ' With no m_Subset, the data, column and layout steps are all skipped, but the
                ' signature, schedule and refresh steps below still run.
                If Not m_Subset Is Nothing Then

                    SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "SETSPLASHDESCRIPT", .StrValue = "Cargando datos..."})
                    SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "SETPROGRAMMESSAGE", .StrValue = "Cargando datos..."})

                    ' When the subset has filter questions, no data is loaded here. Only the
                    ' column layout and selection setup below run.
                    If SubsetWinForms.HasFilterQuestions = False Then

                        SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "SETPROGRAMMESSAGE", .StrValue = "Cargando los datos del subconjunto..."})

                        ' The detail source is loaded before the main source, so detail answers
                        ' exist when the main callback runs.
                        If SubSet.SourceDetail = True Then
                            SubsetWinForms.LoadDataSourceDetailCallBack()
                        End If

                        SubsetWinForms.LoadDataSourceCallBack()

                        ' Pauses a random 500 to 999 ms. Random.Next excludes its upper bound.
                        System.Threading.Thread.Sleep(New Random(Now.Millisecond).Next(500, 1000))

                        ' LoadException may already be set by the load callbacks. Exiting here
                        ' still runs the Finally, so FINISHED and SETSUMMARYITEM are fired anyway.
                        If LoadException = True Then
                            Exit Sub
                        End If

                        m_ReportAnswers = SubsetWinForms.ReportAnswers
                        m_ReportAnswersDET = SubsetWinForms.ReportAnswersDET
                        m_ReportQuestions = SubsetWinForms.m_ReportQuestions

                        ' A null grid source means nothing was loaded. The background task is
                        ' cancelled, and the Catch's ERROR event is also held back while
                        ' cancellation is pending.
                        If SubSetGridView.GridControl.DataSource Is Nothing Then
                            SubsetWinForms.CallBack.CancelTask()
                            Exit Sub
                        End If

                        ' The four extra column steps run only after data is bound, because they
                        ' need the grid to have a source.
                        SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "ADDNOTACOLUMN"})
                        SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "ADDADJUNTOCOLUMN"})
                        SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "ADDMENSAJECOLUMN"})
                        SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "ADDSUSTITUCIONCOLUMN"})

                    End If

                    SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "SETPROGRAMMESSAGE", .StrValue = "Cargando el layout de configuracion de columnas..."})
                    System.Threading.Thread.Sleep(New Random(Now.Millisecond).Next(500, 1000))
                    SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "LOADCONFIGGRIDXML"})

                    ' The check-mark selection helper is created only once, on the first load of a
                    ' multi-select subset. Later loads reuse it.
                    If m_Subset.MultiSelect = True Then
                        If TempGridCheckMarksSelection Is Nothing Then
                            SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "SETTEMPGRIDMARKSELECT"})
                        End If
                    End If

                End If

                ' Only m_TipoFirma values 1 and 4 can trigger EXECTERMINALPROC. It fires only when
                ' the grid has rows and the signature cycle's AutoFinalizaProceso is True.
                If m_TipoFirma = 1 OrElse m_TipoFirma = 4 Then
                    If SubSetGridView.RowCount > 0 Then
                        If m_CicloFirmasInfo.AutoFinalizaProceso = True Then
                            SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "EXECTERMINALPROC"})
                        End If
                    End If
                End If

                LoadScheduleConfiguration()

                SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "REFRESHDATA"})

                ' The background worker and the default history columns are started only when the
                ' grid shows at least one row.
                If SubSetGridView.RowCount > 0 Then
                    SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "RUNWBACKGROUNDWORKER"})
                    SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "SETDEFAULTHISTORIALCOLUMNS"})
                End If

                SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "SETIMGTONOTEADJUNTO"})

                SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "VALIDABOTONESCICLO"})

                SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "REVISACOLUMTOTALES"})

                ' Keeps the statement the subset was loaded with, or an empty string when none is
                ' set. UpdateGridData writes this value back to SubsetWinForms before reloading,
                ' so a refresh reuses the same query.
                SubsetActualSQLStatement = If(Not SubsetWinForms Is Nothing AndAlso Not String.IsNullOrWhiteSpace(SubsetWinForms.m_SubsetActualSQLStatement), SubsetWinForms.m_SubsetActualSQLStatement, String.Empty)
                SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "CHECKALLOWEDITGRID"})

            Catch ex As Exception
                ' Marks the load as failed so callers and later steps can tell. The error event is
                ' suppressed if the task is already being cancelled.
                LoadException = True
                If Not SubsetWinForms.CallBack.CancellationPending Then
                    SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "ERROR", .StrValue = String.Format("EventsBarButtonItem_ItemClick: {0}", ex.Message)})
                End If
            Finally
                ' Runs on success, failure and early exit alike, so the listener always receives
                ' FINISHED and then SETSUMMARYITEM.
                SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "FINISHED"})
                SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "SETSUMMARYITEM"})
            End Try
        End Sub

        ''' <summary>
        ''' Refresh path, used only once bEnableEvents is True. It saves pending grid changes
        ''' through the UPDGRIDDATA step, then reloads the main source with the SQL statement
        ''' captured at first load. The detail source is not reloaded here.
        ''' </summary>
        Private Sub UpdateGridData()

            If bEnableEvents = False Then
                Exit Sub
            End If

            Try

                SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "LOADUPDATE"})

                SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "SETSPLASHDESCRIPT", .StrValue = "Actualizando contenido..."})
                SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "SETPROGRAMMESSAGE", .StrValue = "Validamos que no haya cambios por guardar..."})

                SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "UPDGRIDDATA"})

                SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "SETSPLASHDESCRIPT", .StrValue = "Cargando datos..."})

                ' As in the first load, subsets with filter questions are not reloaded here.
                If SubsetWinForms.HasFilterQuestions = False Then
                    SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "SETSPLASHDESCRIPT", .StrValue = "Cargando los datos del subconjunto..."})
                    SubsetWinForms.m_SubsetActualSQLStatement = SubsetActualSQLStatement
                    SubsetWinForms.LoadDataSourceCallBack()
                End If

                ' Cleared only when the refresh gets this far. After an exception,
                ' m_ActualizaRegistro keeps its previous value.
                m_ActualizaRegistro = False
            Catch ex As Exception
                ' Errors become a message-box request through the callback instead of the ERROR
                ' step the initial load uses.
                SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "SHOWMESSAGEBOX", .StrValue = String.Format("UpdateBarButtonItem_ItemClick: {0}", ex.Message)})
            Finally
                ' The random 500 to 999 ms pause runs even after an error, before FINISHED is
                ' fired.
                Threading.Thread.Sleep(New Random(Now.Millisecond).Next(500, 1000))

                SubsetWinForms.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "FINISHED"})
            End Try

        End Sub

        ''' <summary>
        ''' Collects the trimmed value of ColumnName from each checked row, or from the focused row
        ''' in single-select mode. A null or blank name returns Nothing. A missing m_Subset or an
        ''' empty check selection returns an empty list. Any exception shows a message box and
        ''' returns Nothing, because the list is assigned only after the loop finishes.
        ''' </summary>
        Private Function GetTargetAdresses(ColumnName As String) As List(Of String)
            Dim TargetAdresses As List(Of String) = Nothing

            Try

                If Not ColumnName Is Nothing AndAlso ColumnName.Trim() <> "" Then

                    Dim ResultAdresses As New List(Of String)

                    If Not m_Subset Is Nothing Then

                        If m_Subset.MultiSelect = True Then
                            If Not TempGridCheckMarksSelection Is Nothing Then
                                If TempGridCheckMarksSelection.SelectedCount > 0 Then
                                    For i As Integer = 0 To TempGridCheckMarksSelection.SelectedCount - 1
                                        ' Each checked row is read as a DataRowView, so the grid
                                        ' must be bound to a DataTable or DataView.
                                        With CType(TempGridCheckMarksSelection.GetSelectedRow(i), DataRowView)
                                            ResultAdresses.Add(.Item(ColumnName).ToString.Trim)
                                        End With
                                    Next
                                End If
                            End If
                        ElseIf m_Subset.MultiSelect = False Then
                            ResultAdresses.Add(SubSetGridView.GetFocusedRowCellValue(ColumnName).ToString.Trim)
                        End If

                    End If

                    TargetAdresses = ResultAdresses
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("EC560012.GetTargetAdresses: {0}", ex.Message))
            End Try

            Return TargetAdresses
        End Function

        ''' <summary>
        ''' Queries buttons by program name, section name and configuration id, and adds one ribbon
        ''' button per entry whose Id is positive. Returns True when any entries came back.
        ''' Otherwise the function ends without a Return and yields the Boolean default, False.
        ''' </summary>
        Public Function LoadProcessButtons(ProgramName As String, SectionName As String, ConfigurationId As Integer, ProcessRibbonPageGroup As RibbonPageGroup, LargeImageCollection As DevExpress.Utils.ImageCollection) As Boolean
            Try
                Dim FilterButtonInfo As New CLS_ButtonInfo
                With FilterButtonInfo
                    .ProgramName = ProgramName
                    .ProgramSectionName = SectionName
                    .IdConfiguracion = ConfigurationId
                End With
                Dim ButtonBusinessLayer As New CLS_Button
                Dim CurrentButtonInfoList As List(Of CLS_ButtonInfo) = ButtonBusinessLayer.FindBy(FilterButtonInfo)

                If Not CurrentButtonInfoList Is Nothing AndAlso CurrentButtonInfoList.Count > 0 Then
                    ' The page group shown here is the form's ProcessesRibbonPageGroup, while the
                    ' buttons are added to the ProcessRibbonPageGroup argument.
                    ProcessesRibbonPageGroup.Visible = True
                    Dim i As Integer = 0

                    For Each CurrentButtonInfo As CLS_ButtonInfo In CurrentButtonInfoList

                        If Not CurrentButtonInfo Is Nothing AndAlso CurrentButtonInfo.Id > 0 Then
                            ' The image count is recorded before the icon is loaded, so the
                            ' button's image index can be set only when an image was really added.
                            Dim iImageCount As Integer = LargeImageCollection.Images.Count

                            ' A local icon file is preferred. File.Exists is False for a null or
                            ' empty path, so such buttons fall back to downloading the icon bytes
                            ' by button Id. An empty download leaves the button without an image.
                            If File.Exists(CurrentButtonInfo.IconPath) = False Then
                                Dim _essbase() As Byte = ButtonBusinessLayer.DownloadIconImageFile(CurrentButtonInfo.Id)
                                If Not _essbase Is Nothing AndAlso _essbase.Length > 0 Then
                                    LargeImageCollection.AddImage(Image.FromStream(New MemoryStream(_essbase)))
                                End If
                            Else
                                LargeImageCollection.AddImage(Image.FromFile(CurrentButtonInfo.IconPath))
                            End If

                            Dim ProcessButtonItem As New BarButtonItem

                            With ProcessButtonItem
                                .Caption = CurrentButtonInfo.Prompt
                                .Description = CurrentButtonInfo.Description
                                ' i counts every entry, including skipped ones. With entries whose
                                ' Ids are 3, 0 and 8, the buttons are named Button0 and Button2.
                                .Name = "Button" & CStr(i)
                                ' Points at this button's icon, or at none when none was added above.
                                .LargeImageIndex = If(LargeImageCollection.Images.Count > iImageCount, LargeImageCollection.Images.Count - 1, -1)
                                ' The click handler reads this CLS_ButtonInfo back from Tag to
                                ' know which process to run.
                                .Tag = CurrentButtonInfo
                                ' Disabled buttons are still created and linked, but kept hidden.
                                .Visibility = IIf(CurrentButtonInfo.Enabled = True, BarItemVisibility.Always, BarItemVisibility.Never)
                            End With

                            ProcessRibbonPageGroup.ItemLinks.Add(ProcessButtonItem)
                            AddHandler ProcessButtonItem.ItemClick, AddressOf ProcessButtonItem_ItemClick
                        End If

                        i = i + 1
                    Next
                    Return True

                Else
                End If

            Catch ex As Exception
                ' Any failure is rethrown as a plain Exception carrying only the original message.
                Throw New Exception(ex.Message)
            End Try

        End Function

        ''' <summary>
        ''' Runs the process behind a ribbon button. Editable grids are saved first. Then each
        ''' space-separated parameter token is turned into a key and value in ParamsHash, the
        ''' process is executed, and the subset may be reloaded. Any exception shows a message box,
        ''' and the Finally always clears the status text, the check marks and the wait cursor.
        ''' </summary>
        Public Sub ProcessButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
            Cursor = Cursors.WaitCursor
            Try


                If Not m_Subset Is Nothing AndAlso m_Subset.AllowEditOnGrid Then
                    SetProgramMessage("Guardando la información en base de datos...")
                    ' Moves focus to the ribbon so the grid is no longer focused when SaveData
                    ' runs.
                    RibbonControl.Focus()
                    SubsetWinForms.SaveData()
                End If

                Dim ProcessButtonItem As BarButtonItem = e.Item
                Dim ProcessButtonInfo As CLS_ButtonInfo = ProcessButtonItem.Tag

                If Not m_Subset Is Nothing Then

                    Dim ParamsHash As New Hashtable()
                    SetProgramMessage("Cargando los parametros...")
                    Dim CurrentParameters() As String

                    If ProcessButtonInfo.ProcessType = eType.ExecutableFile Then
                        ' Parameters are split on single spaces, and doubled spaces yield empty
                        ' items, which are skipped below. A null ExeParameters or
                        ' MinetraParameters throws here and the click only shows the error.
                        CurrentParameters = ProcessButtonInfo.ExeParameters.Trim.Split(CType(" ", Char))
                    Else
                        CurrentParameters = ProcessButtonInfo.MinetraParameters.Trim.Split(CType(" ", Char))
                    End If

                    If Not CurrentParameters Is Nothing AndAlso CurrentParameters.Count > 0 Then
                        For Each CurrentParameterItem As String In CurrentParameters

                            If Not String.IsNullOrEmpty(CurrentParameterItem) Then

                                ' Tokens are matched trimmed and in upper case, but the hash key
                                ' keeps the token as written. "&usr" matches "&USR" and is stored
                                ' under "&usr".
                                Select Case CurrentParameterItem.Trim().ToUpper()
                                    Case "&USR"
                                        ' Hashtable.Add throws on a duplicate key, so a token
                                        ' repeated in the button's parameters ends in the Catch,
                                        ' which shows the error, and the process is not run.
                                        ParamsHash.Add(CurrentParameterItem, PROCNASA.[GLOBAL].gUsuario.Login)
                                    Case "&PASS"
                                        ParamsHash.Add(CurrentParameterItem, PROCNASA.[GLOBAL].gUsuario.Password)
                                    Case "A1", "A2"  ' Radica A1 / A2 PROCNASA 2.0
                                        ' The tokens A1 and A2 are passed with themselves as the
                                        ' value.
                                        ParamsHash.Add(CurrentParameterItem, CurrentParameterItem)
                                    Case "&SESSIONID"
                                        Dim _sVARS As New BusinessLayer.CLS_SESS_VARS()
                                        Dim _sId As Integer = _sVARS.getSessionId()
                                        ParamsHash.Add(CurrentParameterItem, _sId)
                                    Case Else
                                        ' A token without '=' names a grid column. A leading '&'
                                        ' marks it as a parameter and is kept on the hash key but
                                        ' removed from the column name. With "&IdDoc" and checked
                                        ' rows holding 5 and 7, the key is "&IdDoc" and the value
                                        ' is "5,7".
                                        If CurrentParameterItem.Contains("=") = False Then

                                            Dim IsParameter As Boolean = InStr(CurrentParameterItem, "&") > 0

                                            CurrentParameterItem = CurrentParameterItem.Replace("&", "")

                                            If m_Subset.MultiSelect = True Then
                                                ' Multi-select checks the column against the bound
                                                ' DataTable. When no rows are checked, the key is
                                                ' still added, with an empty string as its value.
                                                If Not String.IsNullOrEmpty(CurrentParameterItem) AndAlso CType(SubsetGridControl.DataSource, DataTable).Columns.Contains(CurrentParameterItem) Then
                                                    Dim CurrentValueList As String = ""

                                                    For i As Integer = 0 To TempGridCheckMarksSelection.SelectedCount - 1
                                                        Dim SelectedRowView As DataRowView = CType(TempGridCheckMarksSelection.GetSelectedRow(i), DataRowView)
                                                        If Not String.IsNullOrEmpty(CurrentParameterItem) AndAlso Not SelectedRowView Is Nothing AndAlso SelectedRowView.Row.Table.Columns.Contains(CurrentParameterItem) AndAlso Not IsDBNull(SelectedRowView.Item(CurrentParameterItem)) Then
                                                            ' DBNull cells are skipped, so they leave no empty
                                                            ' slot in the comma list.
                                                            CurrentValueList = CurrentValueList & IIf(String.IsNullOrEmpty(CurrentValueList), SelectedRowView.Item(CurrentParameterItem), String.Format(",{0}", SelectedRowView.Item(CurrentParameterItem)))
                                                        End If
                                                    Next

                                                    ParamsHash.Add(IIf(IsParameter, String.Format("&{0}", CurrentParameterItem), CurrentParameterItem), CurrentValueList)
                                                End If
                                            ElseIf m_Subset.MultiSelect = False Then
                                                Dim FocusedDataRow As System.Data.DataRow = SubSetGridView.GetFocusedDataRow()

                                                ' In single-select mode the key is added only when a
                                                ' focused row exists and its cell is not DBNull.
                                                ' Otherwise the parameter is left out.
                                                If Not String.IsNullOrEmpty(CurrentParameterItem) AndAlso Not FocusedDataRow Is Nothing AndAlso FocusedDataRow.Table.Columns.Contains(CurrentParameterItem) AndAlso Not IsDBNull(FocusedDataRow.Item(CurrentParameterItem)) Then
                                                    ParamsHash.Add(IIf(IsParameter, String.Format("&{0}", CurrentParameterItem), CurrentParameterItem), FocusedDataRow.Item(CurrentParameterItem))
                                                End If
                                            End If

                                        Else

                                            ' A token containing '=' holds one or more name=column
                                            ' pairs separated by ';'. The text before '=' becomes
                                            ' the hash key as written, and '&' is removed from the
                                            ' column part.
                                            Dim CurrentParams() As String = Split(CurrentParameterItem, ";")

                                            If Not CurrentParams Is Nothing AndAlso CurrentParams.Count > 0 Then

                                                For Each CurrentItem As String In CurrentParams
                                                    ' Every ';'-separated item must contain '='.
                                                    ' Otherwise InStr returns 0, Substring(0, -1)
                                                    ' throws, the outer Catch shows it and the
                                                    ' process is not run. For "DOC=&IdDoc" the key is
                                                    ' "DOC" and the value comes from column IdDoc.
                                                    Dim CurrentParamName As String = CurrentItem.Substring(0, InStr(CurrentItem, "=") - 1)
                                                    Dim CurrentColumnName As String = CurrentItem.Substring(InStr(CurrentItem, "="))

                                                    ' A pair with nothing after '=' adds no key.
                                                    If Not String.IsNullOrEmpty(CurrentColumnName) Then
                                                        Dim IsParameter As Boolean = InStr(CurrentColumnName, "&") > 0
                                                        CurrentItem = CurrentColumnName.Replace("&", "")

                                                        If m_Subset.MultiSelect = True Then
                                                            Dim CurrentValueList As String = ""

                                                            For i As Integer = 0 To TempGridCheckMarksSelection.SelectedCount - 1
                                                                Dim SelectedRowView As DataRowView = CType(TempGridCheckMarksSelection.GetSelectedRow(i), DataRowView)
                                                                If Not String.IsNullOrEmpty(CurrentItem) AndAlso Not SelectedRowView Is Nothing AndAlso SelectedRowView.Row.Table.Columns.Contains(CurrentItem) AndAlso Not IsDBNull(SelectedRowView.Item(CurrentItem)) Then

                                                                    ' One blank value in any checked row ends the click
                                                                    ' without running the process. The Finally still
                                                                    ' clears the selection and resets the cursor.
                                                                    If String.IsNullOrWhiteSpace(SelectedRowView.Item(CurrentItem)) Then
                                                                        Exit Sub
                                                                    End If

                                                                    CurrentValueList = CurrentValueList & IIf(String.IsNullOrEmpty(CurrentValueList), SelectedRowView.Item(CurrentItem), String.Format(",{0}", SelectedRowView.Item(CurrentItem)))
                                                                End If
                                                            Next

                                                            ' An empty joined list, for example when no rows are
                                                            ' checked, also stops the click before the process
                                                            ' runs.
                                                            If Not String.IsNullOrWhiteSpace(CurrentValueList) Then
                                                                ParamsHash.Add(CurrentParamName, CurrentValueList)
                                                            Else
                                                                Exit Sub
                                                            End If
                                                        ElseIf m_Subset.MultiSelect = False Then
                                                            Dim FocusedDataRow As System.Data.DataRow = SubSetGridView.GetFocusedDataRow()

                                                            If Not String.IsNullOrEmpty(CurrentItem) AndAlso Not FocusedDataRow Is Nothing AndAlso FocusedDataRow.Table.Columns.Contains(CurrentItem) AndAlso Not IsDBNull(FocusedDataRow.Item(CurrentItem)) Then
                                                                ParamsHash.Add(CurrentParamName, FocusedDataRow.Item(CurrentItem))
                                                            End If
                                                        End If
                                                    End If

                                                Next
                                            End If
                                        End If
                                End Select

                            End If
                        Next
                    End If

                    Dim Process As New eBook.CLS_Process
                    ' The process gets the button info and every collected key. Keys that were
                    ' skipped above are simply absent from the table.
                    Process.ExecuteProcess(ProcessButtonInfo, ParamsHash)
                    SetProgramMessage("Cargando datos...")

                    If SubsetWinForms.HasFilterQuestions = False Then
                        SetProgramMessage("Cargando los datos del subconjunto...")

                        ' When the subset lists processes, it is reloaded once for each entry
                        ' whose name equals this button's Prompt and that asks for an update.
                        ' Several matching entries reload several times. When no processes are
                        ' listed, the subset is always reloaded.
                        If m_Subset.Processes IsNot Nothing AndAlso m_Subset.Processes.Count > 0 Then
                            For Each m_SubsetProcess As CLS_SubsetProcessInfo In m_Subset.Processes
                                If m_SubsetProcess.ProcessName = ProcessButtonInfo.Prompt And m_SubsetProcess.UpdateAfterExecution = True Then
                                    SubsetWinForms.LoadDataSource()
                                End If
                            Next
                        Else
                            SubsetWinForms.LoadDataSource()
                        End If

                    End If

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("ProcessButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")

                If Not m_Subset Is Nothing AndAlso m_Subset.MultiSelect = True Then
                    ' Check marks are cleared after every click, including failed or aborted ones,
                    ' so the next process starts from an empty selection.
                    Me.TempGridCheckMarksSelection.ClearSelection()
                End If

                Cursor = Cursors.Default
            End Try
        End Sub

        ''' <summary>
        ''' Sends a mail for Document_ID to one address, using m_Subset.EmailTemplate. If no
        ''' template is found, nothing is sent. The template is edited through
        ''' ShowAndEditEmailTemplateConfig, and mail goes out only when that returns a template.
        ''' SMTP settings are read from the client configuration just before sending.
        ''' </summary>
        Private Sub EnviaCorreo(Document_ID As Integer, E_mail As String)

            Try

                Dim ListaCorreos As New List(Of String)
                ListaCorreos.Add(E_mail)

                Dim CorreoConfigBE As CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo

                Dim EmailBE As CLS_EmailTemplateInfo
                EmailBE = Common.Classes.CLS_Email.GetOrEditEmailTemplateConfig(m_Subset.EmailTemplate)

                If Not EmailBE Is Nothing Then
                    Using frm As New xFrmMailTemplate
                        With frm
                            .SenderEmailAddress = EmailBE.EmailSender
                            ' A template that names a sender makes the form's email text box
                            ' read-only.
                            If .SenderEmailAddress.Trim() <> "" Then
                                .EmailTextEdit.Properties.ReadOnly = True
                            End If
                            .DocumentId = Document_ID
                            .IdMailTemplate = EmailBE.Id
                            .EmailBody = EmailBE.Body
                            .DisplayName = EmailBE.DisplayName
                            .SenderEmailAddress = EmailBE.EmailSender
                            .Subject = EmailBE.Subject
                            .DisplaySaveButton = False
                            .IntegradorId = 0

                            ' The template returned here replaces EmailBE, so its recipients,
                            ' subject, body and files are what get sent.
                            EmailBE = Common.Classes.CLS_Email.ShowAndEditEmailTemplateConfig(EmailBE, Document_ID, ListaCorreos, 0)

                            If Not EmailBE Is Nothing Then
                                Dim ConfigBL As New CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration
                                CorreoConfigBE = ConfigBL.GetConfig()

                                PROCNASA.BusinessLayer.CLS_Email.SendEmailMessage(CorreoConfigBE.SmtpServer, CorreoConfigBE.SmtpPort, CorreoConfigBE.SmtpLogin,
                                                                                CorreoConfigBE.SmtpPass, EmailBE.EmailSender, EmailBE.DisplayName,
                                                                                EmailBE.Destinatarios, EmailBE.Subject, EmailBE.Body, False, True,
                                                                                EmailBE.FilesPath, CorreoConfigBE.SmtpSSL)
                            End If
                        End With

                    End Using
                End If

            Catch ex As Exception
                ' Errors are rethrown as a plain Exception carrying only the message.
                Throw New Exception(ex.Message)
            End Try

        End Sub

        ''' <summary>
        ''' Returns the Integer value of Column for each checked row, in selection order, or a
        ''' one-element array from the focused row in single-select mode. Returns Nothing when
        ''' nothing is checked. A DBNull or non-numeric cell makes the conversion throw.
        ''' </summary>
        Private Function GetSelectedIds(Column As GridColumn, Optional boton As String = "") As Integer()

            If m_Subset.MultiSelect = True Then

                If TempGridCheckMarksSelection.SelectedCount > 0 Then

                    Dim Result As Integer() = New Integer(TempGridCheckMarksSelection.SelectedCount - 1) {}

                    For i As Integer = 0 To TempGridCheckMarksSelection.SelectedCount - 1

                        Result(i) = CType(CType(TempGridCheckMarksSelection.GetSelectedRow(i), DataRowView)(Column.FieldName), Integer)

                        ' When IdCicloDeFirmas is positive, each checked row is passed with boton
                        ' to VerificaDocPendSustitucion. An exception there stops the whole call,
                        ' so no ids are returned.
                        If m_Subset.IdCicloDeFirmas > 0 Then
                            Try
                                VerificaDocPendSustitucion(CType(TempGridCheckMarksSelection.GetSelectedRow(i), DataRowView), boton)
                            Catch ex As Exception
                                Throw New Exception(ex.Message)
                            End Try
                        End If

                    Next

                    Return Result
                Else
                    Return Nothing
                End If
            Else
                ' New Integer(0) {} makes a one-element array, because VB array bounds are upper
                ' indexes.
                Dim Result As Integer() = New Integer(0) {}
                Result(0) = CType(SubSetGridView.GetFocusedRowCellValue(Column), Integer)
                Return Result
            End If

        End Function

        ''' <summary>
        ''' Rebinds the grid to SubsetDataTable. Clearing the columns first lets PopulateColumns
        ''' rebuild them from the table's current columns, so any column settings made earlier are
        ''' discarded.
        ''' </summary>
        Private Sub UpdateSubsetGridView()
            SubSetGridView.Columns.Clear()
            SubSetGridView.GridControl.DataSource = SubsetDataTable
            SubSetGridView.PopulateColumns()
        End Sub

        ''' <summary>
        ''' Copies each message's Mensaje value into the SubsetDataTable row whose key column
        ''' matches the message's Id. SubsetDataTable must have a Mensaje column.
        ''' </summary>
        Private Sub SubsetMessageAdd(ColumnId As GridColumn, Mensajes As DataTable)
            For Each mensaje As DataRow In Mensajes.Rows

                ' The Id is quoted in the filter, so the row value and the Id are compared as
                ' text. For Id 15 the filter reads "IdDoc = '15'" when the column is IdDoc.
                Dim row() As DataRow = SubsetDataTable.Select(String.Format("{0} = '{1}'", ColumnId.FieldName, mensaje("Id")))

                ' Messages with no matching row are ignored. When several rows match, only the
                ' first one is updated.
                If Not row Is Nothing AndAlso row.Length > 0 Then
                    row(0).BeginEdit()
                    row(0)("Mensaje") = mensaje("Mensaje")
                    row(0).EndEdit()
                End If
            Next
        End Sub
#End Region

    End Class
End Namespace
