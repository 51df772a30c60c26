' A statistics report form: on first activation it fills the hotel lookup and presets the cut-off
' date to one day before now. On search, it checks both values and binds the returned report to
' the grid. Other buttons export that grid to Excel, preview it for printing, or close the form.
' Each handler sets bEnableEvents to False while it works, so clicks that arrive mid-run are
' ignored, and its Finally block restores the flag, cursor and status text. Custom footer drawing
' shows weighted averages in two rate columns.
Imports System
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports System.Drawing.Drawing2D
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports System.Drawing

Public Class xCRR110010

    ''' <summary>
    ''' Activated fires each time the form regains focus, so clearing bStart on entry limits setup
    ''' to the first activation after bStart is set.
    ''' </summary>
    Private Sub xCRR110010_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated

        If bStart Then
            bStart = False

            If bEnableEvents Then
                bEnableEvents = False

                Me.Cursor = Cursors.WaitCursor

                Try
                    'Inicializar
                    Me.Text = My.Resources.AssemblyName
                    StatusMinetraXtraStatusBar.FormName = Me.Name

                    'Obtener tabla ayuda Hotel
                    SetProgramMessage("Obteniendo tabla de hoteles...")

                    ' The lookup uses the help table's first column as the stored value and its
                    ' second as the shown text, so the table must keep that column order.
                    Dim Hotel_DataTable As System.Data.DataTable = CLS_HotelBAL.GetSimpleHelpTable()

                    With HotelRepositoryItemLookUpEdit
                        .DataSource = Hotel_DataTable
                        .DisplayMember = Hotel_DataTable.Columns.Item(1).ColumnName
                        .ValueMember = Hotel_DataTable.Columns.Item(0).ColumnName
                    End With

                    'Precargar Fecha Corte
                    CloseDateBarEditItem.EditValue = DateAdd(DateInterval.Day, -1, Now())
                Catch ex As Exception
                    ' The failure is written to the application event log and shown to the user.
                    ' The Finally block still re-enables events, so the form stays usable.
                    Dim message As String = String.Format("xCRR100010_Activated: {0}", ex.Message)
                    CLS_EventLog.WriteToEventLog(message, "Welravia", EventLogEntryType.Error, "Application")
                    MessageBox.Show(message)
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        ' With bEnableEvents False, another handler is still running and this click is dropped
        ' silently.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            ' Both parameters are checked before any query. The hotel must be a number above zero,
            ' so empty or "0" fails, and the date must parse. Otherwise only a message is shown
            ' and the grid keeps its previous data.
            Try
                'Validar los parámetros de búsqueda
                If Not HotelBarEditItem.EditValue Is Nothing AndAlso IsNumeric(HotelBarEditItem.EditValue) AndAlso CInt(HotelBarEditItem.EditValue) > 0 AndAlso
                    Not CloseDateBarEditItem.EditValue Is Nothing AndAlso IsDate(CloseDateBarEditItem.EditValue) Then

                    SetProgramMessage("Obteniendo los datos del reporte...")

                    Dim client As New Client
                    ' The date and hotel id are passed with the fixed arguments "F" and "". The
                    ' returned result replaces the grid's data source entirely.
                    StatsReportGridControl.DataSource = client.GetStatisticReport(CDate(CloseDateBarEditItem.EditValue), CInt(HotelBarEditItem.EditValue), "F", "")
                Else
                    MessageBox.Show("Debe completar los parámetros para este reporte.")
                End If
            Catch ex As Exception
                Dim message As String = String.Format("SearchBarButtonItem_ItemClick: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(message, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(message)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub ExportExcelBarLargeButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarLargeButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                SetProgramMessage("Exportando a Excel. Espere un momento por favor...")

                ' The export receives the grid control itself, so it works on whatever is
                ' currently bound, including before any search.
                Common.Classes.CLS_Excel.ExportAndOpenExcelFile(StatsReportGridControl)
            Catch ex As Exception
                ' Unlike the other handlers, this one shows the error without writing it to the
                ' event log.
                MessageBox.Show(String.Format("ExportExcelBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub PrintPreviewBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarLargeButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")

                StatsReportGridControl.ShowPrintPreview()
            Catch ex As Exception
                Dim message As String = String.Format("PrintPreviewBarLargeButtonItem_ItemClick: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(message, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(message)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub

    Private Sub ExitBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExitBarLargeButtonItem.ItemClick
        ' Closing does not check bEnableEvents, so it works even while the flag is cleared.
        Me.Close()
    End Sub

    Private Sub StatsReportBandedGridView_CustomDrawFooterCell(sender As Object, e As DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventArgs) Handles StatsReportBandedGridView.CustomDrawFooterCell
        ' A sum of per-row averages is meaningless, so this footer shows the day-rate total
        ' divided by the rooms total. For example, 5000 over 40 rooms gives 125. When the rooms
        ' total is zero, the division is skipped and 0 is shown.
        If e.Column Is TarifaPromedioBandedGridColumn Then
            e.Painter.DrawObject(e.Info)
            Dim FooterText As String = e.Info.DisplayText
            e.Info.Bounds = e.Info.Bounds
            If HabitacionesBandedGridColumn.SummaryItem.SummaryValue > 0 Then
                e.Info.DisplayText = TarifaPromedioBandedGridColumn.SummaryItem.GetDisplayText(TarifaDiaBandedGridColumn.SummaryItem.SummaryValue / HabitacionesBandedGridColumn.SummaryItem.SummaryValue, True)
            Else
                e.Info.DisplayText = 0
            End If
            ' The computed text is drawn over the default footer. Setting Handled stops the grid
            ' from painting its own summary on top.
            e.Painter.DrawObject(e.Info)
            e.Handled = True
            e.Info.Bounds = New Rectangle(e.Info.Bounds.Left, e.Info.Bounds.Bottom, e.Info.Bounds.Width, 0)
            ' The original text goes back into the shared info object, so later draws start from
            ' the grid's own value.
            e.Info.DisplayText = FooterText
        ElseIf e.Column Is TarPromMesBandedGridColumn Then
            e.Painter.DrawObject(e.Info)
            Dim FooterText As String = e.Info.DisplayText
            e.Info.Bounds = e.Info.Bounds
            If CtosMesBandedGridColumn.SummaryItem.SummaryValue > 0 Then
                e.Info.DisplayText = TarPromMesBandedGridColumn.SummaryItem.GetDisplayText(TarifaMesBandedGridColumn.SummaryItem.SummaryValue / CtosMesBandedGridColumn.SummaryItem.SummaryValue, True)
            Else
                e.Info.DisplayText = 0
            End If
            e.Painter.DrawObject(e.Info)
            e.Handled = True
            e.Info.Bounds = New Rectangle(e.Info.Bounds.Left, e.Info.Bounds.Bottom, e.Info.Bounds.Width, 0)
            e.Info.DisplayText = FooterText
        End If
    End Sub
End Class
