' Shows a follow-up history report in a DevExpress grid and lets the user filter it by status,
' color it, export it to Excel, print it, mail it and open a read-only detail of an activity. The
' caller sets ScheduleConfigurationList, InitialScheduleConfiguration, DesiredFilter and GridTitle
' before showing the form. On first activation the schedule combo is filled, its selected
' configuration is pushed into the business object, and GetSimpleReport(DesiredFilter) supplies
' the grid's data source. Handlers check the shared bEnableEvents flag, clear it while they run
' and restore it in Finally, so events raised during a load are ignored. The status check items
' rebuild a RowFilter on the bound DataTable's default view through VerifyFilter.
Imports LORVAVEX.MINETRA.WinForms.Schedule.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports System.Text
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid


Namespace Schedule.Forms
Public Class xSCC100011
#Region "Properties"
    ''' <summary>
    ''' Business object created in the constructor; it holds the selected schedule configuration and
    ''' produces the report, so every reload goes through it.
    ''' </summary>
    Private m_ScheduleAppointmentBAL As CLS_ScheduleAppointment
    Private m_ScheduleConfigurationList As List(Of CLS_ScheduleConfigInfo)
    Private m_InitialScheduleConfiguration As CLS_ScheduleConfigInfo
    ''' <summary>
    ''' Passed unchanged to GetSimpleReport on every load and reload of the grid.
    ''' </summary>
    Private m_DesiredFilter As String

    Public Property ScheduleConfigurationList() As List(Of CLS_ScheduleConfigInfo)
        Get
            Return m_ScheduleConfigurationList
        End Get
        Set(ByVal value As List(Of CLS_ScheduleConfigInfo))
            m_ScheduleConfigurationList = value
        End Set
    End Property
    Public Property InitialScheduleConfiguration() As CLS_ScheduleConfigInfo
        Get
            Return m_InitialScheduleConfiguration
        End Get
        Set(ByVal value As CLS_ScheduleConfigInfo)
            m_InitialScheduleConfiguration = value
        End Set
    End Property
    Public Property GridTitle() As String
        Get
            Return Me.GridTitleGroupControl.Text
        End Get
        Set(ByVal value As String)
            Me.GridTitleGroupControl.Text = value
        End Set
    End Property
    Public Property DesiredFilter() As String
        Get
            Return m_DesiredFilter
        End Get
        Set(ByVal value As String)
            m_DesiredFilter = value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes the business object's configuration directly; the Activated handler and the
    ''' combo's change handler overwrite it with the combo's value.
    ''' </summary>
    Public Property ScheduleConfigInfo() As CLS_ScheduleConfigInfo
        Get
            Return m_ScheduleAppointmentBAL.ScheduleConfigInfo
        End Get
        Set(ByVal value As CLS_ScheduleConfigInfo)
            m_ScheduleAppointmentBAL.ScheduleConfigInfo = value
        End Set
    End Property

#End Region

#Region "Form Events"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_ScheduleAppointmentBAL = New CLS_ScheduleAppointment

    End Sub
    ''' <summary>
    ''' Activated fires every time the form regains focus; clearing bStart first makes the load run
    ''' only on the first activation.
    ''' </summary>
    Private Sub xSCC100010_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If bStart Then
            bStart = False
            If bEnableEvents Then
                Try
                    bEnableEvents = False
                    Cursor = Cursors.WaitCursor
                    Me.Text = My.Resources.AssemblyName
                    Me.FormNameBarStaticItem.Caption = MyBase.Name

                    Me.HistoryFollowUpGridView.ShowFindPanel()

                    Dim schedule As New CLS_Schedule

                    'Carga la lista de agendas
                    schedule.LoadScheduleComboBox(Me.ScheduleBarEditItem, Me.ScheduleConfigurationList, Me.InitialScheduleConfiguration)

                    Me.SetProgramMessage("Obteniendo el historial de seguimientos de esta empresa...")
                    ' Read after LoadScheduleComboBox so the report uses whichever configuration
                    ' that call left selected in the combo.
                    m_ScheduleAppointmentBAL.ScheduleConfigInfo = CType(Me.ScheduleBarEditItem.EditValue, CLS_ScheduleConfigInfo)
                    Me.HistoryFollowUpGridControl.DataSource = Me.m_ScheduleAppointmentBAL.GetSimpleReport(Me.DesiredFilter)
                Catch ex As Exception
                    MessageBox.Show(String.Format("xSCC100010_Activated: {0}", ex.Message))
                Finally
                    Me.SetProgramMessage("")
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub
#End Region

#Region "GridView Events"
    Private Sub ExportBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                ' RowCount counts only rows that pass the current filter, so a grid whose rows are
                ' all filtered out exports nothing.
                If Me.HistoryFollowUpGridControl.DataSource IsNot Nothing AndAlso Me.HistoryFollowUpGridView.RowCount > 0 Then
                    Me.SetProgramMessage("Generando el archivo de excel...")
                    CLS_Excel.ExportAndOpenExcelFile(Me.HistoryFollowUpGridControl)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("ExportBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Rows with a negative handle are skipped. The focused row keeps its default appearance so the
    ''' selection stays visible. Other rows are colored by their estatus value after trimming and
    ''' upper-casing, so " Terminado " turns green and "Cancelado" turns red.
    ''' </summary>
    Private Sub HistoryFollowUpGridView_RowStyle(sender As Object, e As RowStyleEventArgs) Handles HistoryFollowUpGridView.RowStyle
        Dim value As String

        With e
            If .RowHandle >= 0 Then
                If .RowHandle = Me.HistoryFollowUpGridView.FocusedRowHandle Then
                Else
                    value = Me.HistoryFollowUpGridView.GetRowCellValue(.RowHandle, "estatus").ToString().Trim().ToUpper()
                    Select Case value
                        Case "TERMINADO"
                            .Appearance.BackColor = Color.LimeGreen
                        Case "CANCELADO"
                            .Appearance.BackColor = Color.Red
                    End Select
                End If
            End If
        End With
    End Sub


    ''' <summary>
    ''' Double-clicking the grid goes through the detail button's handler, so the same guards and
    ''' flag handling apply.
    ''' </summary>
    Private Sub HistoryFollowUpGridControl_DoubleClick(sender As Object, e As EventArgs) Handles HistoryFollowUpGridControl.DoubleClick
        ViewDetailBarButtonItem.PerformClick()
    End Sub
    Private Sub ViewBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ViewDetailBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                If Me.HistoryFollowUpGridControl.DataSource IsNot Nothing AndAlso Me.HistoryFollowUpGridView.RowCount > 0 Then
                    ' The detail form is modal and disposed by Using. It opens read-only on the
                    ' focused row's num_doc, converted with CInt. It gets the current combo
                    ' configuration, not the initial one.
                    Using form As New xSCC140011
                        With form
                            .ScheduleConfigurationList = Me.ScheduleConfigurationList
                            .InitialScheduleConfiguration = CType(Me.ScheduleBarEditItem.EditValue, CLS_ScheduleConfigInfo)
                            .UserId = gUsuario.ID
                            .ActivityId = CInt(Me.HistoryFollowUpGridView.GetFocusedRowCellValue("num_doc"))
                            .ReadOnly = True
                            ' After an OK result, the report is fetched again into a new DataTable
                            ' with no RowFilter, so VerifyFilter must run again to re-apply the
                            ' check-item state.
                            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                                Me.SetProgramMessage("Obteniendo el historial de seguimientos de esta empresa...")
                                Me.HistoryFollowUpGridControl.DataSource = Me.m_ScheduleAppointmentBAL.GetSimpleReport(Me.DesiredFilter)
                                Call VerifyFilter()
                            End If
                        End With
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("ViewBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub PrintPreviewBarLargeButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick
        Me.HistoryFollowUpGridControl.ShowPrintPreview()
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' The three status check items share this handler. VerifyFilter rebuilds the whole filter from
    ''' all three each time, so the order of clicks does not matter.
    ''' </summary>
    Private Sub FilterBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles InCurseBarCheckItem.CheckedChanged, FinishedBarCheckItem.CheckedChanged, CancelledBarCheckItem.CheckedChanged
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                Call VerifyFilter()
            Catch ex As Exception
                MessageBox.Show(String.Format("FilterBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Not gated by bEnableEvents, so it also runs while the combo is being loaded. It only changes
    ''' the configuration; the grid keeps its data until the next reload.
    ''' </summary>
    Private Sub ScheduleBarEditItem_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScheduleBarEditItem.EditValueChanged
        Me.m_ScheduleAppointmentBAL.ScheduleConfigInfo = CType(Me.ScheduleBarEditItem.EditValue, CLS_ScheduleConfigInfo)
    End Sub

    Private Sub SendByMailBarButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SendByMailBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Enviando las actividades por correo...")
                ' The success message appears only when the export-and-mail call returns True; a
                ' failure raised as an exception is shown by the Catch instead.
                If CLS_Email.ExportToExcelAndSendByMail(Me.HistoryFollowUpGridControl, Me.Text, Nothing, 0) Then
                    MessageBox.Show("Historial de actividades enviado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        Me.HistoryFollowUpGridView.ShowFindPanel()
    End Sub

    ''' <summary>
    ''' Each unchecked status item adds an exclusion clause, and the clauses are joined with " and
    ''' ". Example, with Finished checked and the other two unchecked: "(F &lt;&gt; 'Programado' and
    ''' F &lt;&gt; 'En Proceso') and (F &lt;&gt; 'Cancelado')", where F is the status column's field
    ''' name. With all three checked the filter is an empty string, which removes any filtering.
    ''' </summary>
    Private Sub VerifyFilter()
        Try
            Dim filter As New StringBuilder

            If Me.InCurseBarCheckItem.Checked = False Then
                ' The separator is added only when a clause already exists, so the expression
                ' never starts with " and ".
                If String.IsNullOrEmpty(filter.ToString().Trim()) = False Then
                    filter.Append(" and ")
                End If
                ' The in-course item covers two statuses, so hiding it excludes both Programado
                ' and En Proceso.
                filter.AppendFormat("({0} <> '{1}' and {0} <> '{2}')", Me.EstatusGridColumn.FieldName, "Programado", "En Proceso")
            End If
            If Me.FinishedBarCheckItem.Checked = False Then
                If String.IsNullOrEmpty(filter.ToString().Trim()) = False Then
                    filter.Append(" and ")
                End If
                filter.AppendFormat("({0} <> '{1}')", Me.EstatusGridColumn.FieldName, "Terminado")
            End If
            If Me.CancelledBarCheckItem.Checked = False Then
                If String.IsNullOrEmpty(filter.ToString().Trim()) = False Then
                    filter.Append(" and ")
                End If
                filter.AppendFormat("({0} <> '{1}')", Me.EstatusGridColumn.FieldName, "Cancelado")
            End If

            ' DirectCast assumes the grid is bound to a DataTable, as GetSimpleReport's result is
            ' assigned here. A grid with no data source or no rows is left unchanged.
            Dim dt As DataTable = DirectCast(Me.HistoryFollowUpGridControl.DataSource, DataTable)

            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

                ' The filter is set on the DataTable's DefaultView, which the grid displays.
                ' RefreshDataSource makes the grid show the new row set at once.
                dt.DefaultView.RowFilter = filter.ToString()
                Me.HistoryFollowUpGridControl.RefreshDataSource()

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("VerifyFilter: {0}", ex.Message))
        End Try
    End Sub
#End Region

End Class
End Namespace
