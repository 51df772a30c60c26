' Manages the list of semaphore configurations in a DevExpress grid: it loads the rows and the
' lookup tables that turn schedule and report ids into readable names, and it opens other forms to
' add, edit, run or process the selected row. Each handler that changes data calls GetDataSource
' afterwards so the grid shows the current rows. The form-level flags bEnableEvents and bStart are
' shared by the handlers as a reentry guard. They are cleared while an operation runs and restored
' in Finally, so a failure cannot leave the form unresponsive.
Namespace eBook.Forms
Public Class xEBC900010

    ''' <summary>
    ''' Loads the grid when the form is activated. bStart is set back to True in Finally, so every
    ''' later activation loads the data again.
    ''' </summary>
    Private Sub xEBC900010_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        If bStart Then
            If bEnableEvents Then
                ' Clearing both flags before any work means an Activated event raised during the
                ' load, for example when an error MessageBox closes, does nothing and does not
                ' start a second load.
                bStart = False
                bEnableEvents = False

                Cursor = Cursors.WaitCursor
                SetProgramMessage("Obteniendo informacion de configuraciones existentes.")
                FormNameBarStaticItem.Caption = Me.Name
                Try


                    ' BestFitColumns runs after GetDataSource so the column widths are measured
                    ' from the loaded values and not from an empty grid.
                    SemaphoreGridView.ShowFindPanel()
                    GetDataSource()
                    SemaphoreGridView.BestFitColumns()


                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Finally
                    bStart = True
                    bEnableEvents = True
                    SetProgramMessage("")
                    Cursor = Cursors.Default
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the editor with no configuration attached and reloads the grid however the dialog was
    ''' closed. Unlike the other handlers, it does not check bEnableEvents.
    ''' </summary>
    Private Sub AddSemaphoreBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddSemaphoreBarButtonItem.ItemClick
        Try
            Dim xEBC910010 As New xEBC910010
            xEBC910010.ShowDialog()
            GetDataSource()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub EditSemaphoreBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditSemaphoreBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                SetProgramMessage("Obteniendo loas datos de la configuracion seleccionada.")
                ' With no focused row, nothing opens and the finally block only restores the
                ' flags, cursor and message.
                If SemaphoreGridView.GetFocusedRow IsNot Nothing Then
                    With New xEBC910010
                        ' Hands the focused row object to the editor as the configuration to edit.
                        ' The grid is reloaded after the modal dialog closes.
                        .SemaphoreConfigInfo = SemaphoreGridView.GetFocusedRow
                        .ShowDialog()
                    End With
                    GetDataSource()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Finally
                bEnableEvents = True
                Cursor = Cursors.Default
                SetProgramMessage("")
            End Try
        End If

    End Sub
    Private Sub DeleteSemaphoreBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteSemaphoreBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                SetProgramMessage("Eliminando la configuracion ")
                ' With no focused row the cell value is Nothing, which VB converts to 0, so the
                ' iId > 0 test below also covers an empty selection and no dialog appears.
                Dim iId As Integer = SemaphoreGridView.GetFocusedRowCellValue("Id")
                If iId > 0 Then
                    Dim dr As DialogResult
                    dr = MessageBox.Show(String.Format("¿Confirma que desea eliminar la configuración con el Id [{0}]?", iId), "",
                                         MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If dr = Windows.Forms.DialogResult.Yes Then
                        Dim lController As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SemaphoreConfigBAL
                        Dim result As Integer

                        result = lController.Delete(iId)
                        ' Only a non-negative result from Delete reloads the grid. A negative
                        ' result leaves the old rows on screen and shows no message.
                        If result >= 0 Then

                            GetDataSource()

                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Finally
                bEnableEvents = True
                Cursor = Cursors.Default
                SetProgramMessage("")
            End Try
        End If
    End Sub
    Private Sub ExecuteBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExecuteBarButtonItem.ItemClick

        Try
            ' Reads the selected Id in the same way as the delete handler. An empty selection
            ' becomes 0 and takes the Else branch to the warning.
            Dim iId As Integer = SemaphoreGridView.GetFocusedRowCellValue("Id")

            If iId > 0 Then

                ' Passes only the configuration id to the process form and shows that form
                ' modally. The grid is not reloaded afterwards.
                Dim xSemaphoreProcess As New xEBC920010
                xSemaphoreProcess.idConfigSemaforo = iId
                xSemaphoreProcess.ShowDialog()
            Else

                MessageBox.Show("No ha seleccionado ninguno para ejecutarlo.")
            End If

        Catch ex As Exception
            MessageBox.Show("ExecuteBarButtonItem_ItemClick: " & ex.Message, "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub
    Private Sub BotonesDeProcesoBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BotonesDeProcesoBarButtonItem.ItemClick

    End Sub
    Private Sub ProcessBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ProcessBarButtonItem.ItemClick
        Dim iId As Integer = SemaphoreGridView.GetFocusedRowCellValue("Id")

        Dim conditions As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo
        conditions.ProgramName = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo.eProgramName.xEBC900010.ToString
        conditions.IdConfiguracion = iId
        Try

            If iId > 0 Then

                Dim lProcess As New eBook.CLS_Process
                ' Opens the process options for this program's "Procesos" section. The enum names,
                ' converted to strings, identify the program and section, and the selected
                ' configuration id and this form are passed along with them.
                lProcess.OpenOptionProcesses(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo.eProgramName.xEBC900010.ToString,
                                             CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo.eSectionProgramName.Procesos.ToString, iId, Me, Nothing, True)

            Else

                MessageBox.Show("No ha seleccionado ningún registro.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("ProcesoBarLargeButtonItem_ItemClick: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same bEnableEvents guard as the other grid actions, so a second click while the
    ''' preview is open is ignored until Finally restores the flag.
    ''' </summary>
    Private Sub PrintPreviewBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Ejecutando la vista preliminar...")
                SemaphoreGridView.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Exports the grid control as it is currently shown and opens the file. The guard flag is
    ''' restored in Finally even if the export fails.
    ''' </summary>
    Private Sub ExportExcelBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Exportando a Excel...")
                Common.Classes.CLS_Excel.ExportAndOpenExcelFile(Me.SemaphoreGridControl)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        SemaphoreGridView.ShowFindPanel()
    End Sub
    ''' <summary>
    ''' Rebinds the grid and its four lookup editors. The handlers call it after any dialog or
    ''' delete that may have changed the stored configurations.
    ''' </summary>
    Private Sub GetDataSource()

        Try
            Dim lController As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SemaphoreConfigBAL
            ' Sends a new, unpopulated configuration info object as the FindBy criteria.
            ' RefreshDataSource then makes the grid redraw from the new list.
            Me.SemaphoreGridControl.DataSource = lController.FindBy(New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SemaphoreConfigInfo)
            Me.SemaphoreGridControl.RefreshDataSource()


            Dim scheduleConfigBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleConfigBAL
            Dim schedulesDataTable = scheduleConfigBAL.GetSimpleHelpTable()
            ScheduleRepositoryItemLookUpEdit.DataSource = schedulesDataTable
            ' For the schedule help table, column 2 supplies the displayed text and column 0 the
            ' stored value. The grid's schedule ids therefore must match the values in column 0.
            ScheduleRepositoryItemLookUpEdit.DisplayMember = schedulesDataTable.Columns(2).ColumnName
            ScheduleRepositoryItemLookUpEdit.ValueMember = schedulesDataTable.Columns(0).ColumnName


            Dim reportBal = New CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL
            Dim reportDataTable = reportBal.GetSimpleHelpTable()
            ' One report help table is bound to the principal, green, red and yellow lookups. Each
            ' uses column 1 as its display text and column 0 as its value, so the same report id
            ' shows the same name in all four columns.
            PrincipalReportRepositoryItemLookUpEdit.DataSource = reportDataTable
            PrincipalReportRepositoryItemLookUpEdit.DisplayMember = reportDataTable.Columns(1).ColumnName
            PrincipalReportRepositoryItemLookUpEdit.ValueMember = reportDataTable.Columns(0).ColumnName

            ReportGreenRepositoryItemLookUpEdit.DataSource = reportDataTable
            ReportGreenRepositoryItemLookUpEdit.DisplayMember = reportDataTable.Columns(1).ColumnName
            ReportGreenRepositoryItemLookUpEdit.ValueMember = reportDataTable.Columns(0).ColumnName

            ReportRedRepositoryItemLookUpEdit.DataSource = reportDataTable
            ReportRedRepositoryItemLookUpEdit.DisplayMember = reportDataTable.Columns(1).ColumnName
            ReportRedRepositoryItemLookUpEdit.ValueMember = reportDataTable.Columns(0).ColumnName

            ReportYellowRepositoryItemLookUpEdit.DataSource = reportDataTable
            ReportYellowRepositoryItemLookUpEdit.DisplayMember = reportDataTable.Columns(1).ColumnName
            ReportYellowRepositoryItemLookUpEdit.ValueMember = reportDataTable.Columns(0).ColumnName

        Catch ex As Exception

            ' The exception is passed on to the caller, whose Catch block shows it to the user.
            Throw ex
        End Try

    End Sub
End Class
End Namespace
