' Windows form for a replication report over a date range, optionally filtered by hotel, with
' Excel export and print preview. The first activation sets up the hotel selector and default
' dates. Search fills the grid, which export, preview and the replicate button all read from.
' Every handler uses bEnableEvents as a busy flag: it clears the flag while it runs and restores
' it in Finally, so an exception never leaves the form unresponsive.
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars
Imports System.Windows.Forms

Public Class xCRR100010

#Region "EVENTOS DEL FORM"
    ''' <summary>
    ''' Starts False and becomes True only when the CRM_Hotels lookup in the Activated handler
    ''' returns zero or less.
    ''' </summary>
    Dim IsLocalHotel As Boolean = False

    Private Sub xCRR100010_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires on every focus change, so bStart limits this setup to the first
        ' activation only.
        If Me.bStart Then
            Me.bStart = False
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                Try
                    Me.Text = My.Resources.AssemblyName
                    Me.StatusMinetraXtraStatusBar.FormName = Me.Name

                    ' A positive id selects multi-hotel mode, which loads the hotel list and hides
                    ' the replicate button. Otherwise the form works on the local hotel and hides
                    ' the hotel selector instead.
                    If New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetId("CRM_Hotels") > 0 Then
                        Me.SetProgramMessage("Obteniendo tabla de hoteles...")
                        Dim TBL = LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer.CLS_HotelBAL.GetSimpleHelpTable()
                        With HotelRepositoryItemLookUpEdit
                            .DataSource = TBL
                            ' Expects at least two columns, with the key first and the display
                            ' text second; a narrower table throws and reaches the Catch below.
                            .DisplayMember = TBL.Columns(1).ColumnName
                            .ValueMember = TBL.Columns(0).ColumnName
                        End With
                        Me.ReplicateBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    Else
                        IsLocalHotel = True
                        Me.HotelBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    End If
                    ' The default range runs from exactly one day before now, e.g. opened at 10
                    ' March 14:00, from 9 March 14:00 to 10 March 14:00.
                    Me.InitialDateBarEditItem.EditValue = DateAdd(DateInterval.Day, -1, Now)
                    Me.FinalDateBarEditItem.EditValue = Now
                Catch ex As Exception
                    Dim Message = String.Format("xCRR100010_Activated: {0}", ex.Message)
                    CLS_EventLog.WriteToEventLog(Message, "Welravia", EventLogEntryType.Error, "Application")
                    MessageBox.Show(Message)
                Finally
                    Me.SetProgramMessage("")
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub
#End Region

#Region "EVENTOS DE CONTROLES"
    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        ' Doing nothing while the flag is False blocks re-entry, for example a second click while
        ' a report is still loading.
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                ' Both dates must be present and parseable; the hotel is optional.
                If Me.InitialDateBarEditItem.EditValue IsNot Nothing AndAlso IsDate(Me.InitialDateBarEditItem.EditValue) AndAlso Me.FinalDateBarEditItem.EditValue IsNot Nothing AndAlso IsDate(Me.FinalDateBarEditItem.EditValue) Then
                    Me.SetProgramMessage("Obteniendo reporte de réplica. Espere un momento por favor...")
                    ' A hotel filter is applied only for a numeric value above zero. An empty
                    ' selector, or one hidden in local mode, uses the overload that takes dates
                    ' only.
                    If Me.HotelBarEditItem.EditValue IsNot Nothing AndAlso IsNumeric(Me.HotelBarEditItem.EditValue) AndAlso CInt(Me.HotelBarEditItem.EditValue) > 0 Then
                        Me.ReplicationReportGridControl.DataSource = CLS_ReplicationReportBAL.GetHotelReplicationReport(Me.HotelBarEditItem.EditValue, Me.InitialDateBarEditItem.EditValue, Me.FinalDateBarEditItem.EditValue)
                    Else
                        Me.ReplicationReportGridControl.DataSource = CLS_ReplicationReportBAL.GetHotelReplicationReport(Me.InitialDateBarEditItem.EditValue, Me.FinalDateBarEditItem.EditValue)
                    End If
                Else
                    MessageBox.Show("Debe especificar la fecha inicial y la fecha final para obtener el reporte.")
                End If
            Catch ex As Exception
                Dim Message = String.Format("SearchBarButtonItem_ItemClick: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(Message, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(Message)
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub ExportExcelBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ExportExcelBarLargeButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                Me.SetProgramMessage("Exportando a Excel. Espere un momento por favor...")
                LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Excel.ExportAndOpenExcelFile(Me.ReplicationReportGridControl)
            Catch ex As Exception
                ' Unlike search and activation, export and preview failures are shown to the user
                ' but not written to the event log.
                MessageBox.Show(String.Format("ExportExcelBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub PrintPreviewBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles PrintPreviewBarLargeButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                Me.SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")
                Me.ReplicationReportGridControl.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(String.Format("PrintPreviewBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub ExitBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ExitBarLargeButtonItem.ItemClick
        Me.Close()
    End Sub

    Private Sub ReplicateBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ReplicateBarLargeButtonItem.ItemClick
        ' Runs the search first so the grid holds current data. That handler restores
        ' bEnableEvents in its Finally, so the check below still passes.
        Me.SearchBarButtonItem.PerformClick()
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                If Me.InitialDateBarEditItem.EditValue IsNot Nothing AndAlso Me.FinalDateBarEditItem.EditValue IsNot Nothing Then
                    If Me.ReplicationReportGridControl.DataSource IsNot Nothing Then
                        ' DirectCast requires the grid source to be a DataTable; any other type
                        ' throws InvalidCastException, which the Catch below shows.
                        Dim DTB = DirectCast(Me.ReplicationReportGridControl.DataSource, DataTable)
                        ' DateDiff counts calendar-day boundaries, not whole 24-hour spans. For
                        ' example, 9 March 14:00 to 10 March 08:00 gives 1. A final date before
                        ' the initial one gives a negative value, and the loop is skipped.
                        Dim DiffDays As Integer = CInt(DateDiff(DateInterval.Day, CDate(Me.InitialDateBarEditItem.EditValue), CDate(Me.FinalDateBarEditItem.EditValue)))
                        If DiffDays >= 0 Then
                            For i = 0 To DiffDays
                                ' Walks backwards from the final date: with DiffDays = 1, i = 0
                                ' gives 10 March and i = 1 gives 9 March.
                                Dim ProcessDate As Date = DateAdd(DateInterval.Day, i * -1, CDate(Me.FinalDateBarEditItem.EditValue))
                                ' Matches processdate against the short date text of the current
                                ' culture, keeping only rows where haserror is 0 for that day.
                                Dim DRS As DataRow() = DTB.Select(String.Format("processdate = '{0}' and haserror = 0", ProcessDate.ToShortDateString()), "", DataViewRowState.CurrentRows)
                                If DRS Is Nothing OrElse Not DRS.Length > 0 Then

                                End If
                            Next
                        End If
                    End If
                Else
                    ' Only presence is checked here; the search run just before has already
                    ' reported dates that are not valid.
                    MessageBox.Show("Debe seleccionar la fecha inicial y final a verificar.")
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("ReplicateBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
#End Region

End Class
