' Shows a pivot grid for one cube, whose id the caller sets in OLAPCubeId before the form is first
' activated. On that first activation the form loads the cube entity and hides print and export
' buttons according to its flags. It then fetches the report source configuration and its
' variables, and hands the variables to the filter bar. When there are no variables it fills the
' grid at once; otherwise the grid is filled from the filter bar's search button. The remaining
' handlers preview, export, mail, collapse or expand that same grid, sharing the bEnableEvents
' guard, the wait form and the status message.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Imports LORVAVEX.MINETRA.WinForms.eBook.Controls

Imports LORVAVEX.EVRERA.BusinessLayer

Imports DevExpress.XtraBars

Imports LORVAVEX.MINETRA.WinForms.Common.Classes

Namespace eBook.Forms
Public Class xEBC720012

#Region "Propiedades"

    ''' <summary>
    ''' Objeto sobre el cual se obtienen los elementos del cubo
    ''' </summary>
    Private OLAPCube As CLS_OLAPCubeInfo
    ''' <summary>
    ''' Created and used only in the activation handler, to load OLAPCube.
    ''' </summary>
    Private CubeBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_OLAPCube
    ''' <summary>
    ''' Filled during activation from OLAPCube.ReportSourceId and reused by the search and mail
    ''' handlers, so it stays Nothing if activation found no cube or failed before this point.
    ''' </summary>
    Private m_ReportConfiguration As CLS_ReportInfo
    ''' <summary>
    ''' Must be set before the first activation; zero or a negative value makes activation show a
    ''' message and load nothing.
    ''' </summary>
    Public Property OLAPCubeId As Integer

#End Region

#Region "Eventos de los controles"

    ''' <summary>
    ''' Activated fires every time the form regains focus; bStart lets the load run only on the
    ''' first one.
    ''' </summary>
    Private Sub EC720011_Activated(sender As Object, e As EventArgs) _
    Handles MyBase.Activated

        If bStart Then

            bStart = False

            If bEnableEvents Then

                ' Cleared so that the button and search handlers ignore clicks while the load
                ' runs; the Finally block restores it even after an error.
                bEnableEvents = False

                Text = My.Resources.AssemblyName
                FormNameBarStaticItem.Caption = Name
                Me.Cursor = Cursors.WaitCursor
                ' Makes the form visible before the possibly slow load, so the wait cursor and
                ' wait form appear over it.
                Show()
                ' The wait form is opened only for a non-MDI form; for an MDI child every later
                ' IsSplashFormVisible check is false and the caption and description updates are
                ' skipped.
                If Not IsMdiChild AndAlso Not SplashScreenManager1.IsSplashFormVisible Then

                    SplashScreenManager1.ShowWaitForm()
                End If


                If SplashScreenManager1.IsSplashFormVisible Then

                    SplashScreenManager1.SetWaitFormCaption("Espere un momento por favor")
                End If

                Try

                    If OLAPCubeId > 0 Then

                        If SplashScreenManager1.IsSplashFormVisible Then
                            SplashScreenManager1.SetWaitFormDescription("Cargando la configuración del cubo...")
                        End If

                        CubeBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_OLAPCube
                        OLAPCube = CubeBAL.GetEntityObject(OLAPCubeId, True)

                        ' When no cube comes back, nothing else loads and the title keeps the
                        ' assembly name set above.
                        If OLAPCube IsNot Nothing Then

                            Text = OLAPCube.Name

                            ' The flags are read once here; Never removes the button from the bar
                            ' rather than disabling it.
                            If Not OLAPCube.AllowPrintPreview Then PrintPreviewBarButtonItem.Visibility = BarItemVisibility.Never
                            If Not OLAPCube.AllowExportExcel Then ExportExcelBarButtonItem.Visibility = BarItemVisibility.Never

                            Dim ReportBAL As New CLS_ReportBAL

                            SetProgramMessage("Obtenemos la configuracion del origen de datos...")

                            If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.SetWaitFormDescription("Obtenemos la configuracion del origen de datos...")
                            m_ReportConfiguration = ReportBAL.GetReport(OLAPCube.ReportSourceId)

                            SetProgramMessage("Se cargan los filtros predefinidos en el origen de datos del cubo.")

                            If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.SetWaitFormDescription("Se cargan los filtros predefinidos en el origen de datos del cubo.")
                            Dim lc_ReportQuestionInfoList As List(Of CLS_ReportQuestionInfo)
                            lc_ReportQuestionInfoList = ReportBAL.GetReportVariables(OLAPCube.ReportSourceId)
                            ' The filter bar always receives the list, even an empty one.
                            FilterBarXtraUserControl.LoadReportQuestions(lc_ReportQuestionInfoList)

                            ' With no variables there is nothing for the user to answer, so the
                            ' bar is hidden and the grid is filled immediately using whatever
                            ' answers the empty bar returns; with one or more variables the grid
                            ' stays empty until SearchButtonClick.
                            If lc_ReportQuestionInfoList.Count = 0 Then
                                FilterBarXtraUserControl.Visible = False
                                Dim Answers As Hashtable = FilterBarXtraUserControl.GetReportAnswers

                                CLS_OLAPCube.LoadPivotSource(OLAPCubePivotGridControl, m_ReportConfiguration, Answers)
                                OLAPCubePivotGridControl.RestoreLayoutFromXml(OLAPCube.LayoutFileName)
                            End If
                            ' Runs in both cases, so when the filter bar has questions the column
                            ' fit and layout are applied to a grid that holds no data yet.
                            OLAPCubePivotGridControl.BestFitColumnArea()
                            OLAPCubePivotGridControl.RestoreLayoutFromXml(OLAPCube.LayoutFileName)

                        End If

                    Else
                        MessageBox.Show("No recibí el id del cubo a utilizar.")
                    End If

                Catch ex As Exception
                    ' The message is prefixed with the handler name, written to the Application
                    ' event log under the assembly name and then shown, while Finally still resets
                    ' cursor, flag and wait form.
                    Dim lc_Message As String
                    lc_Message = String.Format("EC720011_Activated: {0}", ex.Message)
                    CLS_EventLog.WriteToEventLog(lc_Message, My.Resources.AssemblyName,
                                                 Diagnostics.EventLogEntryType.Error, "Application")
                    MessageBox.Show(ex.Message)

                Finally

                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                    If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()

                End Try

            End If

        End If

    End Sub

    ''' <summary>
    ''' Uses the same pattern as the other grid actions: guard with bEnableEvents, show wait cursor
    ''' and form, run the action, and undo all of it in Finally whether or not the action throws.
    ''' </summary>
    Private Sub PrintPreviewBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) _
    Handles PrintPreviewBarButtonItem.ItemClick


        If bEnableEvents Then

            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            If Not IsMdiChild AndAlso Not SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.ShowWaitForm()

            Try
                SetProgramMessage("Obteniendo vista preeliminar...")
                If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.SetWaitFormDescription("Obteniendo vista preeliminar...")

                ' Previews whatever the grid currently shows, including an empty grid before any
                ' search.
                OLAPCubePivotGridControl.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(String.Format("PrintPreviewBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
                SetProgramMessage("")
                bEnableEvents = True

                Me.Cursor = Cursors.Default

            End Try


        End If

    End Sub

    ''' <summary>
    ''' Exports the grid as currently filtered and laid out; errors are shown with a handler prefix
    ''' but, unlike activation, are not written to the event log.
    ''' </summary>
    Private Sub ExportExcelBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) _
    Handles ExportExcelBarButtonItem.ItemClick

        If bEnableEvents Then

            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            If Not IsMdiChild AndAlso Not SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.ShowWaitForm()

            Try
                SetProgramMessage("Exportando a Excel. Espere un momento por favor...")
                If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.SetWaitFormDescription("Exportando a Excel. Espere un momento por favor...")

                LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Excel.ExportAndOpenExcelFile(OLAPCubePivotGridControl)
            Catch ex As Exception
                MessageBox.Show(String.Format("ExportExcelBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
                SetProgramMessage("")
                bEnableEvents = True

                Me.Cursor = Cursors.Default

            End Try


        End If

    End Sub

    ''' <summary>
    ''' Passes the form title, which is the cube name after a successful load, together with the
    ''' stored report configuration.
    ''' </summary>
    Private Sub SendByMailBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) _
    Handles SendByMailBarButtonItem.ItemClick

        If bEnableEvents Then

            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            If Not IsMdiChild AndAlso Not SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.ShowWaitForm()

            Try
                SetProgramMessage("Enviando reporte por correo. Espere un momento por favor...")
                If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.SetWaitFormDescription("Enviando reporte por correo. Espere un momento por favor...")

                ' The confirmation appears only when the call returns True; a False return closes
                ' the wait form without any message.
                If LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Email.ExportToExcelAndSendByMail(OLAPCubePivotGridControl,
                                                        Text, m_ReportConfiguration, 0) Then
                    MessageBox.Show("Reporte enviado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("ExportExcelBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
                SetProgramMessage("")
                bEnableEvents = True

                Me.Cursor = Cursors.Default

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Each click rebuilds the grid data from the current answers, then fits the columns and
    ''' reapplies the saved layout. For example, changing one answer and clicking twice reloads the
    ''' source twice from scratch.
    ''' </summary>
    Private Sub FilterBarXtraUserControl_SearchButtonClick(sender As System.Object, e As System.EventArgs) _
    Handles FilterBarXtraUserControl.SearchButtonClick

        If bEnableEvents Then

            bEnableEvents = False

            Try

                If Not IsMdiChild AndAlso Not SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.ShowWaitForm()
                Me.Cursor = Cursors.WaitCursor

                SetProgramMessage("Obteniendo los datos del cubo...")
                If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.SetWaitFormDescription("Obteniendo los datos del cubo...")
                Dim Answers As Hashtable = FilterBarXtraUserControl.GetReportAnswers
                CLS_OLAPCube.LoadPivotSource(OLAPCubePivotGridControl, m_ReportConfiguration, Answers)
                OLAPCubePivotGridControl.BestFitColumnArea()
                ' Reapplying the layout after the reload restores the saved field arrangement over
                ' the freshly loaded data.
                OLAPCubePivotGridControl.RestoreLayoutFromXml(OLAPCube.LayoutFileName)

            Catch ex As Exception
                MessageBox.Show(ex.Message)

                ' The cursor is reset both here and in Finally, so it returns to default whether
                ' or not the load fails.
                Me.Cursor = Cursors.Default
            Finally
                If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()

                SetProgramMessage("")

                Me.Cursor = Cursors.Default

                bEnableEvents = True
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Collapse and expand skip the bEnableEvents guard and act directly on the grid's current
    ''' contents.
    ''' </summary>
    Private Sub CollapseBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles CollapseBarButtonItem.ItemClick
        OLAPCubePivotGridControl.CollapseAll()
    End Sub

    Private Sub ExpandBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ExpandBarButtonItem.ItemClick
        OLAPCubePivotGridControl.ExpandAll()
    End Sub

#End Region

End Class
End Namespace
