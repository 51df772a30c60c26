' Lists the stored report definitions in a DevExpress grid grouped by report type, and drives the
' actions on them: create, edit, copy, logical delete, run, design, and publish as DevExpress,
' Crystal or Excel files. LoadData fetches the report table through ReportBAL, AddNewReportColumns
' adds attached-file columns and sort-prefixed type labels, and SetGridPosition moves the focus
' after each rebuild. Most toolbar handlers share bEnableEvents as a reentrancy guard: they run
' only while it is True, clear it for their duration and set it back in Finally. ReportBAL is
' created in the Load handler, so LoadData and the handlers that call it depend on Load having run
' first.
Imports LORVAVEX.EVRERA.GLOBAL
Imports DevExpress.XtraGrid.Columns
Imports System.IO
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Common.Classes

Namespace eBook.Forms
Public Class xEBR140011

    ''' <summary>
    ''' Business-layer object for report data, built once in the Load handler with the system
    ''' connection string. LoadData, EditReport and the copy, publish and design handlers reuse it,
    ''' and it is Nothing until Load has run.
    ''' </summary>
    Public Property ReportBAL As CLS_ReportBAL

#Region "Private"

    Private Sub xEBR140011_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Setup runs only while bStart is True, and bStart is cleared at once. The body also needs
        ' bEnableEvents, so it cannot overlap a toolbar handler while the grid is being filled.
        If bStart Then

            bStart = False

            Me.Cursor = Cursors.WaitCursor
            FormNameBarStaticItem.Caption = Me.Name

            If bEnableEvents Then

                bEnableEvents = False

                Try

                    Me.SetProgramMessage("Ejecutando la verificacion de tablas...")

                    ' ReportBAL has to exist before LoadData, which calls its GetSimpleHelpTable.
                    ' A failure here is reported in a message box and the form stays open.
                    ReportBAL = New CLS_ReportBAL With {.ConnectionString = CONFIG.SystemConnectionString}
                    LoadData()

                    ' The find panel opens right away, so reports can be filtered by text without
                    ' clicking the Search button.
                    ReportGridView.ShowFindPanel()

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    Me.SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try

            End If

        End If

    End Sub

    ''' <summary>
    ''' Double-clicking edits the focused report through the same EditReport as the Edit button.
    ''' This path neither checks nor clears bEnableEvents, and its errors are shown as information
    ''' messages.
    ''' </summary>
    Private Sub ReportGridControl_DoubleClick(sender As Object, e As EventArgs) Handles ReportGridControl.DoubleClick

        Try
            EditReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informaciòn", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Asks how the new report should be built, then opens xEBR120011 when rdbBasic is checked and
    ''' xEBR210012 otherwise. The grid is reloaded after the dialogs close whatever the user chose,
    ''' including Cancel, so a report saved inside either form appears in the list.
    ''' </summary>
    Private Sub NuevoBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles NuevoBarButtonItem.ItemClick

        If bEnableEvents = True Then
            bEnableEvents = False
            Try

                Me.SetProgramMessage("Ejecutando el asistente de creación de reportes...")

                Using frmOption As New xEBR200011
                    With frmOption
                        .Text = "¿COMO DESEA CREAR EL REPORTE?"
                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                            .CreateReport1.Visible = True
                            If .CreateReport1.rdbBasic.Checked = True Then
                                Using frm As New xEBR120011
                                    frm.ShowDialog()
                                End Using
                            Else
                                Using frm As New xEBR210012
                                    With frm
                                        If .ShowDialog() = DialogResult.OK Then

                                        End If
                                    End With
                                End Using
                            End If
                        End If
                    End With
                End Using
                LoadData()
                ReportGridControl.RefreshDataSource()

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Does the same work as a double-click, but under the bEnableEvents guard and with a status
    ''' message while EditReport runs.
    ''' </summary>
    Private Sub EditBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick

        If bEnableEvents = True Then
            bEnableEvents = False
            Try

                Me.SetProgramMessage("Ejecutando la edicion de reportes...")

                EditReport()

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Copies the focused report under a name typed by the user. The trimmed values of every loaded
    ''' row are collected and handed to PerformTextParameterDialog together with the prompt texts
    ''' and the value 50. This handler does not use bEnableEvents.
    ''' </summary>
    Private Sub CopiarBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles CopiarBarButtonItem.ItemClick

        Dim iSelectedId As Integer
        Dim dtSelect As DataTable
        Dim newName As String
        Dim currentList As List(Of String)
        Try

            If ReportGridView.GetFocusedRow() Is Nothing = False Then
                iSelectedId = CInt(ReportGridView.GetFocusedRowCellValue("Id"))
                dtSelect = CType(ReportGridControl.DataSource, DataTable)

                currentList = New List(Of String)
                If dtSelect IsNot Nothing AndAlso dtSelect.Rows.Count > 0 Then
                    For Each item As DataRow In dtSelect.Rows
                        ' Reads the second column by position, not by name, so the list depends on
                        ' the column order that GetSimpleHelpTable returns.
                        currentList.Add(item(1).ToString().Trim())
                    Next
                End If

                newName = CLS_OpenCommonDialogs.PerformTextParameterDialog("Escribe el nombre del nuevo reporte.", "Nombre del Reporte:", 50, currentList)
                ' Only a CopyReport result above zero reloads the grid and shows the confirmation.
                ' Zero or less leaves the grid unchanged and shows no message.
                If ReportBAL.CopyReport(iSelectedId, newName) > 0 Then
                    LoadData()
                    ReportGridControl.RefreshDataSource()
                    MessageBox.Show("Reporte copiado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            ' TargetSite supplies the name of the method in which the exception was raised, and
            ' that name is put into the message.
            MessageBox.Show("Error en la funcion btnCopiar_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the focused report after a Yes/No question that shows its Id. A separate
    ''' CLS_ReportBAL, built with the same connection string, does the work through DeleteLogic. The
    ''' grid is reloaded only when the answer is Yes.
    ''' </summary>
    Private Sub BorrarBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BorrarBarButtonItem.ItemClick

        If bEnableEvents = True Then
            Try
                bEnableEvents = False

                SetProgramMessage("Eliminando Reporte")

                If ReportGridView.GetFocusedRow() IsNot Nothing Then

                    Dim iSelectedId As Integer = CInt(ReportGridView.GetFocusedRowCellValue("Id"))
                    Dim deleteBal As New CLS_ReportBAL With {.ConnectionString = CONFIG.SystemConnectionString}

                    If MessageBox.Show(String.Format("¿Desea eliminar el reporte {0}?", iSelectedId), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        deleteBal.DeleteLogic(iSelectedId)

                        LoadData()
                        ReportGridControl.RefreshDataSource()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Runs the focused report through CLS_Report with the wait cursor and a status message. It
    ''' does not use bEnableEvents, and Application.DoEvents in Finally lets the form repaint after
    ''' the report call returns.
    ''' </summary>
    Private Sub VisualizarBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles VisualizarBarButtonItem.ItemClick

        Dim IdSelected As Integer
        Dim clsReport As CLS_Report
        Try

            Cursor = Cursors.WaitCursor
            SetProgramMessage("Espere un momento por favor...")

            If ReportGridView.GetFocusedRow() Is Nothing = False Then
                IdSelected = CInt(ReportGridView.GetFocusedRowCellValue("Id"))
                clsReport = New CLS_Report
                ' Runs the focused report with an empty parameter list, outside any session (the
                ' third argument of PerformReport is the session id; the sources passed a
                ' functionality flag, eRepFunByAllFu, that no code defines).
                clsReport.PerformReport(IdSelected, New ArrayList, 0)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("btnVer_Click: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            Cursor = Cursors.Default
            Application.DoEvents()
        End Try

    End Sub

    ''' <summary>
    ''' Loads the focused report's record and passes its Id and Name to the DevExpress publisher
    ''' form. It then reloads, so the file columns built by AddNewReportColumns show any change.
    ''' When the Id cell converts to zero or less, nothing happens.
    ''' </summary>
    Private Sub PublishDxReportBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PublishDxReportBarButtonItem.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Ejecutando la publicación del reporte...")
                Dim reportId = CInt(ReportGridView.GetFocusedRowCellValue("Id"))
                If reportId > 0 Then
                    Dim _report As CLS_ReportInfo = ReportBAL.GetReport(reportId)
                    CLS_Report.PerformDxPublisherForm(_report.Id, _report.Name)
                    LoadData()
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

    ''' <summary>
    ''' Same flow as the DevExpress publish handler, but it opens the Crystal publisher form through
    ''' PerformRPTPublisherForm.
    ''' </summary>
    Private Sub CrystalBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles CrystalBarButtonItem.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Ejecutando la publicación del reporte...")
                Dim reportId = CInt(ReportGridView.GetFocusedRowCellValue("Id"))
                If reportId > 0 Then
                    Dim _report As CLS_ReportInfo = ReportBAL.GetReport(reportId)
                    CLS_Report.PerformRPTPublisherForm(_report.Id, _report.Name)
                    LoadData()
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

    ''' <summary>
    ''' Same flow again, with the Excel publisher form through PerformExcelPublisherForm.
    ''' </summary>
    Private Sub ExcelBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExcelBarButtonItem.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Ejecutando la publicación del reporte...")
                Dim reportId = CInt(ReportGridView.GetFocusedRowCellValue("Id"))
                If reportId > 0 Then
                    Dim _report As CLS_ReportInfo = ReportBAL.GetReport(reportId)
                    CLS_Report.PerformExcelPublisherForm(_report.Id, _report.Name)
                    LoadData()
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

    ''' <summary>
    ''' Opens the designer form xEBR150010 with the report record and its question variables. It
    ''' offers a previously published DevExpress layout for editing, and when the designer closes it
    ''' publishes the file of the active design panel back for the report.
    ''' </summary>
    Private Sub ReportDesignBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ReportDesignBarButtonItem.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Ejecutando el disenador de reportes...")

                Dim reportId = CInt(ReportGridView.GetFocusedRowCellValue("Id"))
                If reportId > 0 Then
                    Dim cliReport As CLS_ReportInfo = ReportBAL.GetReport(reportId)
                    ' A record whose Id is zero is treated as a missing configuration and reported
                    ' to the user.
                    If cliReport.Id > 0 Then

                        Dim lstQuestions As List(Of CLS_ReportQuestionInfo) = ReportBAL.GetReportVariables(reportId)
                        Using frm As New xEBR150010 With {.ReportInfo = cliReport, .ReportQuestions = lstQuestions}
                            ' GetPublishedDxReportFilePath receives a Temp folder under
                            ' Environment.CurrentDirectory, which is the working directory at this
                            ' moment and not necessarily the executable's folder. The layout is
                            ' loaded only when a non-empty path to an existing file comes back.
                            Dim dxPublishedReportPath As String = ReportBAL.GetPublishedDxReportFilePath(reportId, Path.Combine(Environment.CurrentDirectory, "Temp"))
                            If Not String.IsNullOrEmpty(dxPublishedReportPath) AndAlso File.Exists(dxPublishedReportPath) Then
                                frm.XtraReport = DevExpress.XtraReports.UI.XtraReport.FromFile(dxPublishedReportPath, True)
                                frm.ReportFileName = dxPublishedReportPath
                            End If
                            frm.ShowDialog(Me)
                            ' Publishing needs an active design panel whose file name is set and
                            ' exists on disk. A layout that was never saved to a file is not
                            ' published.
                            If frm.XrDesignMdiController1.ActiveDesignPanel IsNot Nothing AndAlso _
                               Not String.IsNullOrEmpty(frm.XrDesignMdiController1.ActiveDesignPanel.FileName) AndAlso _
                               File.Exists(frm.XrDesignMdiController1.ActiveDesignPanel.FileName) Then
                                Me.ReportBAL.PublishDxReportFile(cliReport.Id, frm.XrDesignMdiController1.ActiveDesignPanel.FileName)
                            End If
                        End Using
                    Else
                        MessageBox.Show("No fue posible encontrar la configuración del reporte.")
                    End If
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

    ''' <summary>
    ''' Shows the grid's find panel again after the user has closed it.
    ''' </summary>
    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        ReportGridView.ShowFindPanel()
    End Sub

    ''' <summary>
    ''' Prints the grid as currently displayed, which includes its grouping and any find-panel
    ''' filter.
    ''' </summary>
    Private Sub PreviewBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewBarButtonItem.ItemClick
        ReportGridControl.ShowPrintPreview()
    End Sub

    ''' <summary>
    ''' Exports the grid control's contents through CLS_Excel and opens the resulting file.
    ''' </summary>
    Private Sub BarButtonItem2_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        CLS_Excel.ExportAndOpenExcelFile(Me.ReportGridControl)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from GetSimpleHelpTable. AddNewReportColumns adds the file columns and
    ''' prefixed type labels, the columns are best-fitted, the rows are grouped by TipoReporte and
    ''' every group is expanded. The focused row handle is read before the new data source replaces
    ''' the old one, so SetGridPosition can move back near the same place.
    ''' </summary>
    Private Sub LoadData()

        Dim dtReports As DataTable = ReportBAL.GetSimpleHelpTable
        Dim currentPosition = Me.ReportGridView.FocusedRowHandle
        dtReports = AddNewReportColumns(dtReports)

        Me.ReportGridControl.DataSource = dtReports
        Me.ReportGridView.BestFitColumns()

        ' Groups sort by the TipoReporte text. The 01_, 02_ and 03_ prefixes from
        ' AddNewReportColumns therefore place user reports first, module reports second and
        ' internal reports last.
        Me.ReportGridView.Columns("TipoReporte").Group()
        Me.ReportGridView.ExpandAllGroups()
        SetGridPosition(currentPosition, dtReports)

    End Sub

    ''' <summary>
    ''' Edits the focused report according to its type. Module reports need a Yes confirmation,
    ''' internal reports are refused, and any other type goes straight on. When IsBasic is True, the
    ''' same option dialog used for new reports chooses between xEBR120011 and xEBR210012; otherwise
    ''' xEBR210012 opens directly.
    ''' </summary>
    Private Sub EditReport()

        Dim reportId As Integer

        If ReportGridView.GetFocusedRow() IsNot Nothing Then

            reportId = CInt(ReportGridView.GetFocusedRowCellValue("Id"))

            If reportId > 0 Then

                Dim cliReport As CLS_ReportInfo = ReportBAL.GetReport(reportId)
                ' The variables are fetched before the record is checked, so this call also runs
                ' for an Id whose record turns out not to exist.
                Dim lstQuestions As List(Of CLS_ReportQuestionInfo) = ReportBAL.GetReportVariables(reportId)

                If cliReport IsNot Nothing AndAlso cliReport.Id > 0 Then

                    If cliReport.ReportType = CLS_ReportInfo.eReportType.ReportesDeLosModulos Then
                        If MessageBox.Show("Importante: No es recomendable editar reportes de los módulos debido " &
                                           "a que posteriormente los cambios pueden perderse con una actualización, ¿Confirma que desea editar el reporte?",
                                           "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                            Return
                        End If
                    ElseIf cliReport.ReportType = CLS_ReportInfo.eReportType.ReportesInternos Then
                        MessageBox.Show("No es posible editar reportes internos.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End If

                    If cliReport.IsBasic = True Then

                        Using frmOption As New xEBR200011
                            With frmOption
                                .Text = "¿COMO DESEA EDITAR EL REPORTE?"
                                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                                    .CreateReport1.Visible = True

                                    If .CreateReport1.rdbBasic.Checked = True Then
                                        Using frm As New xEBR120011
                                            With frm
                                                .ReportId = CInt(ReportGridView.GetFocusedRowCellValue("Id"))
                                                .ReportInfo = cliReport
                                                .ShowDialog(Me)
                                            End With
                                        End Using
                                    Else
                                        Using frm As New xEBR210012
                                            With frm
                                                .Reportinfo = cliReport
                                                .ReportQuestionInfo = lstQuestions

                                                If .ShowDialog(Me) = DialogResult.OK Then

                                                End If
                                            End With
                                        End Using
                                    End If
                                End If
                            End With

                        End Using

                    Else

                        Using frm As New xEBR210012
                            With frm
                                .Reportinfo = cliReport
                                .ReportQuestionInfo = lstQuestions
                                .ShowDialog(Me)
                            End With
                            ' Only this branch reloads the grid inside EditReport. After the
                            ' IsBasic branch, the rows stay as they were until another action
                            ' reloads them.
                            LoadData()
                            ReportGridControl.RefreshDataSource()
                        End Using

                    End If

                Else
                    MessageBox.Show("El reporte especificado no existe.")
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Adds three string columns for attached file names and fills them from the CLS_FileAttach
    ''' table, which is loaded once and then filtered per report. For each report and each
    ''' ProgramSec key, the first match supplies its third column (index 2): dbCONF_REPORTES fills
    ''' ArchivoRpt, DxReport fills ArchivoRepx and XLSReport fills ArchivoExcel. Rows without a
    ''' match keep DBNull. The table passed in is changed in place and returned.
    ''' </summary>
    Private Function AddNewReportColumns(ByVal dt As DataTable) As DataTable
        Dim newCol1 As New DataColumn("ArchivoRepx", GetType(String))
        Dim newCol2 As New DataColumn("ArchivoRpt", GetType(String))
        Dim newCol3 As New DataColumn("ArchivoExcel", GetType(String))
        Dim fileAttachBal As New CLS_FileAttach
        Dim fileDetailDt As DataTable

        Dim reportId As Integer
        Dim fileDtRows As DataRow()
        Dim fileIdArray As String() = {
            "dbCONF_REPORTES",
            "DxReport",
            "XLSReport"
        }

        fileDetailDt = fileAttachBal.GetSimpleHelpTable

        dt.Columns.Add(newCol2)
        dt.Columns.Add(newCol1)
        dt.Columns.Add(newCol3)

        For Each dr As DataRow In dt.Rows

            reportId = CInt(dr("Id"))

            For Each fileId As String In fileIdArray
                ' Example: for report Id 7 and key DxReport, the filter is [ProgramSec] =
                ' 'DxReport' and idsec = 7, sorted by idsec. The key is quoted and the Id is not,
                ' which works because reportId is always an Integer.
                fileDtRows = fileDetailDt.Select(String.Format("[ProgramSec] = '{0}' and idsec = {1}", fileId, reportId), _
                                                "idsec", DataViewRowState.CurrentRows)

                If fileDtRows IsNot Nothing AndAlso fileDtRows.Length > 0 Then
                    Select Case fileId
                        Case "dbCONF_REPORTES"
                            dr("ArchivoRpt") = fileDtRows(0).Item(2)
                        Case "DxReport"
                            dr("ArchivoRepx") = fileDtRows(0).Item(2)
                        Case "XLSReport"
                            dr("ArchivoExcel") = fileDtRows(0).Item(2)
                    End Select
                End If
            Next

            ' Type names get a sort prefix, for example ReportesInternos becomes
            ' 03_ReportesInternos. Names outside the three cases are left unchanged and sort by
            ' their plain text.
            Select Case dr("TipoReporte")
                Case "ReportesDeLosModulos"
                    dr("TipoReporte") = "02_ReportesDeLosModulos"
                Case "ReportesDeUsuario"
                    dr("TipoReporte") = "01_ReportesDeUsuario"
                Case "ReportesInternos"
                    dr("TipoReporte") = "03_ReportesInternos"
            End Select
        Next

        Return dt
    End Function

    ''' <summary>
    ''' Moves the focus by the previous row handle plus one step for each of the 01_ and 02_ types
    ''' present in the data. MoveBy is relative, so the result depends on where the focus lands
    ''' after the data source is replaced. Example: previous handle 4, with both user and module
    ''' reports loaded, gives MoveBy(6).
    ''' </summary>
    Private Sub SetGridPosition(ByVal RowPosition As Integer, ByVal dt As DataTable)

        Dim lstTipoReportes As New List(Of String)

        For Each dr As DataRow In dt.Rows
            lstTipoReportes.Insert(0, dr("TipoReporte"))
        Next

        ' One step is added for each of these two group types that is present, to allow for their
        ' group rows in the visible order. Internal reports add no step.
        If lstTipoReportes.Contains("01_ReportesDeUsuario") Then
            RowPosition += 1
        End If

        If lstTipoReportes.Contains("02_ReportesDeLosModulos") Then
            RowPosition += 1
        End If

        ReportGridView.MoveBy(RowPosition)

    End Sub

#End Region

End Class
End Namespace
