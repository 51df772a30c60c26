' Lists schedule configurations in a grid and drives add, edit, delete and run actions on the
' focused row. LoadData creates the business object and binds its help table to the grid. Each
' action reads the row's NUM_DOC key and opens a modal form, then reloads the grid when that form
' returns OK or after a delete. All four actions share the bEnableEvents flag, so only one runs at
' a time, even if the grid is double-clicked while a dialog is open.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks

Namespace eBOOK.Controls

    Public Class CTRL_Schedules

        Private SchedulesConfigBal As CLS_eSchedulesConfig_BAL
        ''' <summary>
        ''' Re-entry guard: each action returns at once while it is False, and its Finally block
        ''' sets it back to True.
        ''' </summary>
        Private bEnableEvents As Boolean = True

#Region "Constructores"
        Public Sub New()

            ' Llamada necesaria para el Diseñador.
            InitializeComponent()

            ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        End Sub
#End Region

        Private Sub SchedulesGridView_DoubleClick(sender As Object, e As EventArgs) Handles SchedulesGridView.DoubleClick
            ' Double-clicking a row opens the same editor as the Editar action.
            If IsRow(SchedulesGridView) Then Editar()
        End Sub

#Region "Public Methods"
        Public Sub LoadData()
            Try
                ' A new business object is created on every load. Borrar later deletes through
                ' this same instance, so LoadData must have run before a delete.
                SchedulesConfigBal = New CLS_eSchedulesConfig_BAL()
                SchedulesGridControl.DataSource = SchedulesConfigBal.GetSimpleHelpTable()
            Catch ex As Exception
                MessageBox.Show(String.Format("LoadData: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End Sub

        Public Sub Agregar()
            If Not bEnableEvents Then Return
            bEnableEvents = False
            Try
                Using objForm As New Forms.xEBD620010
                    ' Passing 0 here, rather than a row's NUM_DOC, is what separates adding from
                    ' editing in this control.
                    objForm.ScheduleId = 0
                    If objForm.ShowDialog() = DialogResult.OK Then LoadData()
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("Agregar: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
            End Try
        End Sub

        Public Sub Editar()

            If Not bEnableEvents Then Return
            bEnableEvents = False

            Try

                ' Returning here still runs the Finally block, so the guard flag is restored even
                ' when no row is focused or nothing is bound.
                If SchedulesGridControl.DataSource Is Nothing OrElse SchedulesGridView.GetFocusedDataSourceRowIndex() < 0 Then Return

                Dim scheduleId As Integer = CInt(SchedulesGridView.GetFocusedRowCellValue("NUM_DOC"))

                Using objForm As New Forms.xEBD620010
                    objForm.ScheduleId = scheduleId
                    If objForm.ShowDialog() = DialogResult.OK Then LoadData()
                End Using

            Catch ex As Exception
                MessageBox.Show(String.Format("Editar: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
            End Try

        End Sub

        Public Sub Borrar()

            If Not bEnableEvents Then Return
            bEnableEvents = False

            Try

                If SchedulesGridControl.DataSource Is Nothing OrElse SchedulesGridView.GetFocusedDataSourceRowIndex() < 0 Then Return

                Dim intScheduleId As Integer = CInt(SchedulesGridView.GetFocusedRowCellValue("NUM_DOC"))
                ' Column names are looked up in upper case, so this reads the CODE column that is
                ' shown in the confirmation text.
                Dim strCode As String = CStr(SchedulesGridView.GetFocusedRowCellValue("Code".ToUpper))

                If MessageBox.Show(String.Format("¿Borrar el control de calendario #{0} con la clave <{1}>?", intScheduleId, strCode), "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' The delete runs only after the user answers Yes; the grid is then reloaded
                    ' so the removed row disappears.
                    SchedulesConfigBal.Delete(intScheduleId)
                    LoadData()
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("Borrar: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
            End Try

        End Sub

        Public Sub Ejecutar()

            If Not bEnableEvents Then Return
            bEnableEvents = False

            Try

                If SchedulesGridControl.DataSource Is Nothing OrElse SchedulesGridView.GetFocusedDataSourceRowIndex() < 0 Then Return

                Dim scheduleId As Integer = CInt(SchedulesGridView.GetFocusedRowCellValue("NUM_DOC"))
                Dim startDateType As Integer = CInt(SchedulesGridView.GetFocusedRowCellValue("StartDateType".ToUpper))
                Dim endDateType As Integer = CInt(SchedulesGridView.GetFocusedRowCellValue("EndDateType".ToUpper))
                Dim isCanceled As Boolean = False
                ' These stay at the default Date value when neither date type is 1, and are passed
                ' to the viewer unchanged in that case.
                Dim startDate As Date = Nothing
                Dim endDate As Date = Nothing

                ' The date prompt appears only when at least one type equals 1. Each date field is
                ' shown only for its own type, so startDateType 1 with endDateType 0 asks for a
                ' start date alone.
                If startDateType = 1 OrElse endDateType = 1 Then
                    Using objForm As New Forms.xEBD630010
                        objForm.ShowStartDate = (startDateType = 1)
                        objForm.ShowEndDate = (endDateType = 1)
                        If objForm.ShowDialog() = DialogResult.OK Then
                            startDate = objForm.StartDate
                            endDate = objForm.EndDate
                        Else
                            ' Cancelling the date prompt skips the viewer entirely.
                            isCanceled = True
                        End If
                    End Using
                End If

                If Not isCanceled Then
                    Using objForm As New Forms.xEBD610010
                        objForm.CtrL_ScheduleViewer1.ScheduleId = scheduleId
                        objForm.CtrL_ScheduleViewer1.StartDate = startDate
                        objForm.CtrL_ScheduleViewer1.EndDate = endDate
                        objForm.ShowDialog()
                    End Using
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("Ejecutar: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
            End Try

        End Sub

#End Region

    End Class

End Namespace
