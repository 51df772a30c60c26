' Propagates checked selections between the checklists of the bibliography check form. Each
' validator walks the rows checked in one source list (reports, integrators or subsets) and checks
' every related row in the books, reports or views selection. It then calls ValidarBooks with a
' category name when a list's checked count differs from the count stored on the previous run. All
' three clear bEnableEvents on entry and show a wait cursor and wait form, and a Finally block
' restores these; errors go to ShowCheckError.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.WinForms.Common
Imports System.Windows.Forms.VisualStyles.VisualStyleElement


Namespace eBook.Forms
Partial Public Class xAsisCheckBiblio

    'Esta variable se pobla en PREPARAEPROCESO
    'Y posteriormente se actualiza en ValidarReportes,ValidarSubconjuntos e 
    'Integradores, y se mantienen los valores para las operaciones de borrados 


    Private Function ValidarReportes()
        ' For each checked report, checks every book row whose stored book has that report Id as
        ' Report1 or Report2, compared as strings. Example: with report Ids 7 and 9 checked and a
        ' book whose Report2 is 9, that book's row becomes checked while the second report is
        ' processed. This method only adds selections and never clears one.
        Try
            ' While the flag is False, any call to this or the other two validators returns
            ' without doing work, so nested calls made while rows are being checked below do
            ' nothing.
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                ' The wait form is opened here only for a window that is not an MDI child; if it
                ' is already visible, it is reused and only its caption changes.
                If Not IsMdiChild AndAlso Not SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.ShowWaitForm()
                End If
                If SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.SetWaitFormCaption("Espere un momento...")
                End If

                Dim index As Integer = 0

                If TempGridCheckMarksSelectionReportes.SelectedCount > 0 Then
                    For i As Integer = 0 To TempGridCheckMarksSelectionReportes.SelectedCount - 1 Step 1
                        ' index restarts for each report and grows with x, so it names the same
                        ' row position in the books selection that x names in GridViewBooks.
                        index = 0
                        Dim ValorReporte As String = TryCast(TempGridCheckMarksSelectionReportes.GetSelectedRow(i), DataRowView) _
                                               ("Id").ToString().Trim()
                        SetWaitDescription("Validando Reportes...." + TryCast(TempGridCheckMarksSelectionReportes.GetSelectedRow(i), DataRowView) _
                                ("Nombre").ToString().Trim())

                        For x As Integer = 0 To GridViewBooks.DataRowCount - 1 Step 1
                            ' A full book record is loaded for every book row, so one
                            ' business-layer lookup runs per checked report per book row.
                            Dim cveBook As Integer = CargarBookID(GridViewBooks.GetRowCellValue(x, "cve_bloq"))
                            Dim BusinessLayerBooks = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                            Dim BookValidacion As CoreFoundation.eBook.EntityObjects.CLS_BookInfo
                            BookValidacion = BusinessLayerBooks.GetBook(cveBook)


                            If ValorReporte = BookValidacion.Report1.ToString Or ValorReporte = BookValidacion.Report2.ToString Then
                                TempGridCheckMarksSelectionBooks.SelectRow(index, True)
                            End If


                            index = index + 1
                        Next
                    Next

                    Dim CardinalReporte As Integer = TempGridCheckMarksSelectionBooks.SelectedCount
                    ' ContadorReportes holds the checked report count from the last time
                    ' ValidarBooks ran for reports. Example: if 1 is stored and 2 are now checked,
                    ' ValidarBooks("Reportes") runs and 2 is stored; a repeat call with 2 still
                    ' checked skips it. Equal counts skip the call even when a different set is
                    ' checked.
                    ContadorReportesTEMP = TempGridCheckMarksSelectionReportes.SelectedCount
                    If (ContadorReportesTEMP <> ContadorReportes) Then
                        ' The flag is set back to True first, so ValidarBooks runs with events
                        ' enabled rather than under the guard taken at the top.
                        bEnableEvents = True
                        Me.ValidarBooks("Reportes")
                        ContadorReportes = TempGridCheckMarksSelectionReportes.SelectedCount
                    End If
                End If
            End If
        Catch ex As Exception
            ShowCheckError(ex)

        Finally
            ' Runs after success, error or a skipped pass, so the cursor, the flag and the wait
            ' form are restored on every path.
            Me.Cursor = Cursors.Default
            bEnableEvents = True
            If SplashScreenManager1.IsSplashFormVisible Then
                SplashScreenManager1.CloseWaitForm()
            End If

        End Try
    End Function
    ''' <summary>
    ''' Same flow as ValidarReportes, but the link is direct: a checked integrator's BookId column
    ''' is compared with each book row's cve_bloq value, so no book record is loaded.
    ''' </summary>
    Private Function ValidarIntegradores()
        Try
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If Not IsMdiChild AndAlso Not SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.ShowWaitForm()
                End If
                If SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.SetWaitFormCaption("Espere un momento...")
                End If

                Dim index As Integer = 0

                If TempGridCheckMarksSelectionIntergrador.SelectedCount > 0 Then
                    For i As Integer = 0 To TempGridCheckMarksSelectionIntergrador.SelectedCount - 1 Step 1
                        index = 0
                        Dim BookId As Integer = TryCast(TempGridCheckMarksSelectionIntergrador.GetSelectedRow(i), DataRowView)("BookId")
                        SetWaitDescription(
                            "Validando Integradores...." & TryCast(TempGridCheckMarksSelectionIntergrador.GetSelectedRow(i), DataRowView)("Nombre"))
                        For x As Integer = 0 To GridViewBooks.DataRowCount - 1 Step 1
                            Dim cveBook As Integer = CargarBookID(GridViewBooks.GetRowCellValue(x, "cve_bloq"))

                            If (BookId = cveBook) Then
                                TempGridCheckMarksSelectionBooks.SelectRow(index, True)
                            End If


                            index = index + 1
                        Next
                    Next

                    Dim CardinalReporte As Integer = TempGridCheckMarksSelectionBooks.SelectedCount
                    ContadorIntegradorTEMP = TempGridCheckMarksSelectionIntergrador.SelectedCount
                    If (ContadorIntegradorTEMP <> ContadorIntegrador) Then
                        bEnableEvents = True
                        Me.ValidarBooks("Integradores")
                        ContadorIntegrador = TempGridCheckMarksSelectionIntergrador.SelectedCount
                    End If
                End If

            End If

        Catch ex As Exception
            ShowCheckError(ex)

        Finally
            Me.Cursor = Cursors.Default
            bEnableEvents = True
            If SplashScreenManager1.IsSplashFormVisible Then
                SplashScreenManager1.CloseWaitForm()
            End If

        End Try
    End Function
    ''' <summary>
    ''' Each checked subset row carries a SourceType and a SourceId. Type 1 checks the book row
    ''' whose cve_bloq equals SourceId. Type 3 checks report rows that match the Report1 or Report2
    ''' of book SourceId. Type 2 checks view rows whose book has the same header table name as book
    ''' SourceId. Other types select nothing.
    ''' </summary>
    Private Function ValidarSubconjuntos()
        Try
            ' Created before the guard, so it exists on every path; it serves both
            ' GetHeaderTableName lookups in the type 2 branch.
            Dim BusinessLayerMaestra = New CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA
            BusinessLayerMaestra.ConnectionString = ConnectionStringBiblioteca
            Dim TableName1 As String = String.Empty
            Dim TableName2 As String = String.Empty

            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If Not IsMdiChild AndAlso Not SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.ShowWaitForm()
                End If
                If SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.SetWaitFormCaption("Espere un momento...")
                End If


                Dim index As Integer = 0

                If TempGridCheckMarksSelectionSub.SelectedCount > 0 Then
                    For i As Integer = 0 To TempGridCheckMarksSelectionSub.SelectedCount - 1 Step 1
                        ' Columns are read as text and converted to Integer. Text that is not a
                        ' number raises an exception that ends the whole pass in the Catch block.
                        Dim SourceType As Integer = TryCast(TempGridCheckMarksSelectionSub.GetSelectedRow(i), DataRowView) _
                                    ("SourceType").ToString().Trim()
                        Dim SourceId As Integer = TryCast(TempGridCheckMarksSelectionSub.GetSelectedRow(i), DataRowView) _
                                    ("SourceId").ToString().Trim()
                        index = 0
                        SetWaitDescription("Validando Subconuntos...." + TryCast(TempGridCheckMarksSelectionSub.GetSelectedRow(i), DataRowView) _
                                ("title").ToString().Trim())
                        If (SourceType = 1) Then
                            Dim SourceIdBook As Integer
                            For x As Integer = 0 To GridViewBooks.DataRowCount - 1 Step 1
                                SourceIdBook = CargarBookID(GridViewBooks.GetRowCellValue(x, "cve_bloq"))
                                If (SourceIdBook = SourceId And SourceType = 1) Then
                                    TempGridCheckMarksSelectionBooks.SelectRow(index, True)
                                End If
                                index = index + 1
                            Next

                        End If
                        If (SourceType = 3) Then
                            Dim BusinessLayerBooks = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                            Dim BookValidacion As CoreFoundation.eBook.EntityObjects.CLS_BookInfo

                            BookValidacion = BusinessLayerBooks.GetBook(SourceId)

                            ' The description is updated for each report row, replacing the subset
                            ' title while the loop runs.
                            For x As Integer = 0 To GridView_reportes.DataRowCount - 1 Step 1
                                SetWaitDescription("Validando Reportes...." + (GridView_reportes.GetRowCellValue(x, "Nombre")).ToString())
                                Dim SourceReporte As String = (GridView_reportes.GetRowCellValue(x, "Id")).ToString()
                                If (SourceReporte = BookValidacion.Report1.ToString Or SourceReporte = BookValidacion.Report2.ToString) Then
                                    TempGridCheckMarksSelectionReportes.SelectRow(index, True)

                                End If
                                index = index + 1
                            Next
                            index = 0
                        End If

                        If (SourceType = 2) Then
                            Dim BusinessLayerBooks = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                            Dim BookValidacion As CoreFoundation.eBook.EntityObjects.CLS_BookInfo
                            BookValidacion = BusinessLayerBooks.GetBook(SourceId)
                            ' The target name comes from the book's Name, while each view row's
                            ' name comes from its BookId value; rows match when the two header
                            ' table names are equal.
                            TableName2 = BusinessLayerMaestra.GetHeaderTableName(BookValidacion.Name)

                            For x As Integer = 0 To GridView_Vistas.DataRowCount - 1 Step 1
                                TableName1 = BusinessLayerMaestra.GetHeaderTableName(GridView_Vistas.GetRowCellValue(x, "BookId"))

                                If (TableName1 = TableName2) Then
                                    TempGridCheckMarksSelectionVistas.SelectRow(index, True)
                                End If
                                index = index + 1
                            Next
                            index = 0
                        End If

                    Next

                    Dim CardinalReporte As Integer = TempGridCheckMarksSelectionBooks.SelectedCount

                    ' Subset, report and view counts are compared in turn, so one pass can call
                    ' ValidarBooks up to three times. The report and view counts can change here
                    ' because the type 3 and type 2 branches check rows in those lists.
                    ContadorSubconjuntoTEMP = TempGridCheckMarksSelectionSub.SelectedCount
                    If (ContadorSubconjuntoTEMP <> ContadorSubconjunto) Then
                        bEnableEvents = True
                        Me.ValidarBooks("Subconjuntos")
                        ContadorSubconjunto = TempGridCheckMarksSelectionSub.SelectedCount
                    End If

                    ContadorReportesTEMP = TempGridCheckMarksSelectionReportes.SelectedCount
                    If (ContadorReportesTEMP <> ContadorReportes) Then
                        bEnableEvents = True
                        Me.ValidarBooks("Reportes")
                        ContadorReportes = TempGridCheckMarksSelectionReportes.SelectedCount
                    End If


                    ContadorVistasTEMP = TempGridCheckMarksSelectionVistas.SelectedCount
                    If (ContadorVistasTEMP <> ContadorVistas) Then
                        bEnableEvents = True
                        Me.ValidarBooks("Vistas")
                        ContadorVistas = TempGridCheckMarksSelectionVistas.SelectedCount
                    End If

                End If
            End If

        Catch ex As Exception
            ShowCheckError(ex)

        Finally
            Me.Cursor = Cursors.Default
            bEnableEvents = True
            If SplashScreenManager1.IsSplashFormVisible Then
                SplashScreenManager1.CloseWaitForm()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Returns its argument unchanged; callers pass grid cell values, which are converted to
    ''' Integer when they are bound to the parameter.
    ''' </summary>
    Function CargarBookID(Bookid As Integer) As Integer


        Return Bookid
    End Function

    ''' <summary>
    ''' Closes the wait form, then shows the error of a check that failed.
    ''' </summary>
    Private Sub ShowCheckError(ByVal ex As Exception)
        ' The caller's Finally block checks visibility again, so the wait form is closed only
        ' once.
        If SplashScreenManager1.IsSplashFormVisible Then
            SplashScreenManager1.CloseWaitForm()
        End If
        MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

End Class
End Namespace
