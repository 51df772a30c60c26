' Keeps the checkbox selections of a wizard's pages consistent with each other: committing the
' Vistas, Filtros, Ayuda, F4, Reportes or Subconjunto page runs a matching validation. Vistas,
' Filtros, Ayuda and F4 first tick the Books rows that their selected items point to. If that
' page's selected count differs from the count stored at the last sync, they call ValidarBooks,
' which fans out from the selected books and ticks matching rows on the other pages. A shared
' bEnableEvents flag keeps these routines from overlapping, and the Contador fields record the
' selected counts that decide when the fan-out runs again.
Imports System.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.DataTier
Namespace eBook.Forms

Partial Class xAsisCheckBiblio

    ''' <summary>
    ''' Selected count of each page as recorded at the last sync. A page's validation compares its
    ''' current count against this value to decide whether to run ValidarBooks again.
    ''' </summary>
    Public ContadorVistas As Integer
    Public ContadorFiltros As Integer
    Public ContadorAyuda As Integer
    Public ContadorReportes As Integer
    Public ContadorSubconjunto As Integer
    Public ContadorIntegrador As Integer
    Public ContadorF4 As Integer
    ''' <summary>
    ''' Current selected count of each page, taken when that page's validation finishes.
    ''' ValidarBooks sets each of these equal to its matching field above, so after a fan-out both
    ''' sets agree.
    ''' </summary>
    Public ContadorVistasTEMP As Integer
    Public ContadorFiltrosTEMP As Integer
    Public ContadorAyudaTEMP As Integer
    Public ContadorReportesTEMP As Integer
    Public ContadorSubconjuntoTEMP As Integer
    Public ContadorIntegradorTEMP As Integer
    Public ContadorF4TEMP As Integer

    ''' <summary>
    ''' Reportes, Subconjunto and Integradores have no handler that cascades back to Books, so
    ''' committing these pages only calls ValidarBooks for their own type. ValidarBooks leaves that
    ''' type's page unchanged and updates the other pages.
    ''' </summary>
    Private Sub ReportesWizardPage_PageCommit(sender As Object, e As EventArgs) Handles ReportesWizardPage.PageCommit
        ValidarReportes()
    End Sub
    Private Sub SubconjuntoWizardPage_PageRollback(sender As Object, e As EventArgs) Handles SubconjuntoWizardPage.PageRollback
    End Sub
    ''' <summary>
    ''' Each commit runs the page's validation before the wizard moves on, so the next page opens
    ''' with its rows already ticked.
    ''' </summary>
    Private Sub VistasWizardPage_PageCommit(sender As Object, e As EventArgs) Handles VistasWizardPage.PageCommit
        ValidarVistas()
    End Sub

    Private Sub FiltrosWizardPage_PageCommit(sender As Object, e As EventArgs) Handles FiltrosWizardPage.PageCommit
        ValidarFiltros()
    End Sub
    Private Sub AyudaWizardPage_PageCommit(sender As Object, e As EventArgs) Handles AyudaWizardPage.PageCommit
        ValidarAyuda()
    End Sub
    Private Sub F4WizardPage_PageCommit(sender As Object, e As EventArgs) Handles F4WizardPage.PageCommit
        ValidarF4()
    End Sub
    Private Sub SubconjuntoWizardPage_PageCommit(sender As Object, e As EventArgs) Handles SubconjuntoWizardPage.PageCommit
        ValidarSubconjuntos()
    End Sub

    ''' <summary>
    ''' Uses the selected Books rows to tick related rows on every other page except the one named
    ''' by Tipo. A Tipo that matches no section, such as "Reportes" from its own page, still skips
    ''' only that page's block. Rows are only ever added to a selection, never cleared. Sections run
    ''' in a fixed order that later sections depend on: Vistas, Filtros, Ayuda, F4, Reportes,
    ''' Integradores, then Subconjuntos.
    ''' </summary>
    Private Function ValidarBooks(Tipo As String)
        Dim dataLayer As New CLS_MAESTRA With {.ConnectionString = ConnectionStringBiblioteca}
        Dim NameTableGrposVista As String = String.Empty
        Dim NombreBook As String = String.Empty
        Dim m As Integer = 0
        ' Reentry guard: the flag is switched off while this runs, so a nested call while it is
        ' false does nothing. Callers that want this to run must set the flag back to True first.
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            ' The wait form is shown only when the form is not an MDI child. The caption and
            ' description calls below still run if the wait form is already visible.
            If Not IsMdiChild Then
                If Not SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.ShowWaitForm()
                End If
            End If

            If SplashScreenManager1.IsSplashFormVisible Then
                SplashScreenManager1.SetWaitFormCaption("Espere un momento...")
            End If
            Try
                'Comprobaciones de Tipo

                'Seleccion de Bloques
                If TempGridCheckMarksSelectionBooks.SelectedCount > 0 Then

                    ' Validar Vistas
                    For i = 0 To TempGridCheckMarksSelectionBooks.SelectedCount - 1 Step 1
                        ' Books are matched to views by header table name, so both sides go
                        ' through GetHeaderTableName before the comparison.
                        NombreBook = dataLayer.GetHeaderTableName(CType(TempGridCheckMarksSelectionBooks.GetSelectedRow(i), DataRowView)("des_bloq").ToString.Trim())
                        ' The key column is read as text and then narrowed to Integer. A blank or
                        ' non-numeric key throws, and the Catch below reports the error.
                        Dim bookid As Integer = CType(TempGridCheckMarksSelectionBooks.GetSelectedRow(i), DataRowView)("cve_bloq").ToString.Trim
                        ' Vistas
                        If Tipo <> "Vistas" Then
                            ' m steps once per grid row and is reset after each book, so it always
                            ' equals j. The check selection treats grid row index and selection
                            ' row index as the same number.
                            For j = 0 To GridView_Vistas.DataRowCount - 1 Step 1
                                NameTableGrposVista = dataLayer.GetHeaderTableName(GridView_Vistas.GetRowCellValue(j, "BookId"))
                                SetWaitDescription("Validando Vistas...." + NameTableGrposVista)
                                If NameTableGrposVista = NombreBook Then
                                    ' Example: selected book des_bloq "X" maps to header table T.
                                    ' View rows 0 and 2, whose BookId also maps to T, get
                                    ' selection rows 0 and 2 ticked.
                                    TempGridCheckMarksSelectionVistas.SelectRow(m, True)
                                End If
                                m += 1
                            Next
                            m = 0
                        End If
                    Next

                    ' Every book section below is inside the SelectedCount > 0 check, so with no
                    ' books selected only the Subconjuntos section can change anything.
                    If Tipo <> "Filtros" Then
                        'FILTROS 
                        For i1 = 0 To TempGridCheckMarksSelectionBooks.SelectedCount - 1 Step 1
                            Dim BookId As Integer = CType(TempGridCheckMarksSelectionBooks.GetSelectedRow(i1), DataRowView)("CVE_BLOQ").ToString.Trim
                            Dim bl As New CoreFoundation.eBook.BusinessLayer.CLS_Book
                            ' Each selected book is loaded once per section through
                            ' CLS_Book.GetBook, so Filtros, F4 and Reportes each load the same
                            ' books again.
                            Dim biU2 As CLS_BookInfo = bl.GetBook(BookId)

                            For fil = 0 To GridView_Filtros.DataRowCount - 1 Step 1
                                SetWaitDescription("Validando Filtros...." + GridView_Filtros.GetRowCellValue(fil, "filterdescrip").ToString())
                                ' Filters are matched by template: a filter row is ticked when its
                                ' TemplateId text equals the book's TemplateId.
                                If GridView_Filtros.GetRowCellValue(fil, "TemplateId").ToString() = biU2.TemplateId Then
                                    TempGridCheckMarksSelectionFiltros.SelectRow(m, True)
                                End If
                                m = m + 1
                            Next

                            m = 0
                        Next
                    End If

                    If Tipo <> "Ayuda" Then


                        'AYUDA
                        For i2 = 0 To TempGridCheckMarksSelectionBooks.SelectedCount - 1 Step 1
                            NombreBook = dataLayer.GetHeaderTableName(CType(TempGridCheckMarksSelectionBooks.GetSelectedRow(i2), DataRowView)("des_bloq").ToString.Trim())
                            For fila1 = 0 To GridView_Ayuda.DataRowCount - 1 Step 1
                                SetWaitDescription("Validando Ayuda...." + GridView_Ayuda.GetRowCellValue(fila1, "description").ToString())
                                ' Help rows store their source as a header table name in
                                ' BooksOrigen, and it is compared directly with the book's header
                                ' table name.
                                If GridView_Ayuda.GetRowCellValue(fila1, "BooksOrigen").ToString() = NombreBook Then
                                    TempGridCheckMarksSelectionAyuda.SelectRow(m, True)
                                End If
                                m += 1
                            Next
                            m = 0
                        Next
                    End If

                    'F4
                    If Tipo <> "F4" Then
                        ' F4 runs after the Vistas section, so the view selection it reads already
                        ' includes the views this call just ticked.
                        For i4 = 0 To TempGridCheckMarksSelectionBooks.SelectedCount - 1 Step 1
                            Dim BookId As Integer = CType(TempGridCheckMarksSelectionBooks.GetSelectedRow(i4), DataRowView)("CVE_BLOQ").ToString.Trim
                            Dim bl As New CoreFoundation.eBook.BusinessLayer.CLS_Book
                            Dim biU2 As CLS_BookInfo = bl.GetBook(BookId)
                            ' dt holds the Id of every currently selected view in cve_doc. It is
                            ' rebuilt for each book, but its content does not depend on the book.
                            Dim dt As New DataTable
                            dt.Columns.Add("cve_doc")
                            Dim foundRows() As Data.DataRow
                            For fil = 0 To TempGridCheckMarksSelectionVistas.SelectedCount - 1 Step 1
                                If TempGridCheckMarksSelectionVistas.SelectedCount > 0 Then
                                    Dim fila As DataRow = dt.NewRow()
                                    fila(0) = CType(TempGridCheckMarksSelectionVistas.GetSelectedRow(fil), DataRowView)("Id")

                                    dt.Rows.Add(fila)

                                End If
                            Next

                            For fil = 0 To GridView_F4.DataRowCount - 1 Step 1
                                SetWaitDescription("Validando Ayuda(F4)...." + GridView_F4.GetRowCellValue(fil, "NombreCampo").ToString())

                                If GridView_F4.GetRowCellValue(fil, "plantillapadre") = 94 Then
                                End If

                                ' An F4 row with a plantillapadre greater than zero belongs to a
                                ' view. It is ticked when its IdPlantilla is among the selected
                                ' view Ids. Other F4 rows are matched against the book's own
                                ' TemplateId instead.
                                If GridView_F4.GetRowCellValue(fil, "plantillapadre") > 0 Then
                                    Dim IdPlantilla As Integer = GridView_F4.GetRowCellValue(fil, "IdPlantilla")
                                    ' Example: views with Id 12 and 15 are selected, and an F4 row
                                    ' has plantillapadre 3 and IdPlantilla 15. The filter
                                    ' "cve_doc=15" finds one row, so the F4 row is ticked.
                                    foundRows = dt.Select(String.Format("cve_doc={0}", IdPlantilla))
                                    If foundRows.Length > 0 Then
                                        TempGridCheckMarksSelectionF4.SelectRow(m, True)
                                    End If
                                Else
                                    If GridView_F4.GetRowCellValue(fil, "IdPlantilla").ToString() = biU2.TemplateId Then
                                        TempGridCheckMarksSelectionF4.SelectRow(m, True)

                                    End If
                                End If
                                m = m + 1

                            Next
                            m = 0

                        Next
                    End If

                    'Reportes

                    If Tipo <> "Reportes" Then
                        For i3 = 0 To TempGridCheckMarksSelectionBooks.SelectedCount - 1 Step 1
                            Dim BookId As Integer = CType(TempGridCheckMarksSelectionBooks.GetSelectedRow(i3), DataRowView)("CVE_BLOQ").ToString.Trim
                            Dim bl As New CoreFoundation.eBook.BusinessLayer.CLS_Book
                            Dim biU2 As CLS_BookInfo = bl.GetBook(BookId)
                            For Filas = 0 To GridView_reportes.DataRowCount - 1 Step 1

                                SetWaitDescription("Validando Reportes...." + GridView_reportes.GetRowCellValue(Filas, "Nombre").ToString())
                                Dim ReportId As String = GridView_reportes.GetRowCellValue(Filas, "Id").ToString()
                                ' A report row is ticked when its Id text equals either of the
                                ' book's two report slots, Report1 or Report2.
                                If ReportId = biU2.Report1.ToString() Or ReportId = biU2.Report2.ToString() Then
                                    TempGridCheckMarksSelectionReportes.SelectRow(m, True)
                                End If
                                m = m + 1
                            Next
                            m = 0
                        Next
                    End If
                    'Integradores
                    If Tipo <> "Integradores" Then
                        ' Integrator rows carry the book key directly in BookId, so no header
                        ' table lookup or GetBook call is needed here.
                        For i5 = 0 To TempGridCheckMarksSelectionBooks.SelectedCount - 1 Step 1
                            Dim BookId As Integer = CType(TempGridCheckMarksSelectionBooks.GetSelectedRow(i5), DataRowView)("cve_bloq")
                            For fila6 = 0 To GridView_Integradores.DataRowCount - 1 Step 1
                                SetWaitDescription("Validando Integradores...." + GridView_Integradores.GetRowCellValue(fila6, "Nombre").ToString())
                                Dim BookId6 As Integer = GridView_Integradores.GetRowCellValue(fila6, "BookId")
                                If BookId6 = BookId Then
                                    TempGridCheckMarksSelectionIntergrador.SelectRow(m, True)
                                End If
                                m = m + 1
                            Next
                            m = 0
                        Next
                    End If
                End If
                'Subconjuntos
                If Tipo <> "Subconjuntos" Then
                    ' This section runs whatever books are selected, and it reads the Books,
                    ' Vistas and Reportes selections as they stand after the sections above. Each
                    ' subset row names its source with SourceType: 1 is a book, 2 a view, 3 a
                    ' report. SourceId holds that source's key.
                    For i7 = 0 To GridView_Subconjunto.DataRowCount - 1 Step 1
                        Dim SourceType As Integer = GridView_Subconjunto.GetRowCellValue(i7, "SourceType")
                        Dim SourceId As Integer = GridView_Subconjunto.GetRowCellValue(i7, "SourceId")
                        SetWaitDescription("Validando Subconuntos...." + GridView_Subconjunto.GetRowCellValue(i7, "title").ToString())
                        'Bloques
                        If SourceType = 1 Then
                            ' Example: a subset row with SourceType 1 and SourceId 7 is ticked
                            ' only when a selected book has cve_bloq 7.
                            If TempGridCheckMarksSelectionBooks.SelectedCount > 0 Then
                                Dim IdBook As Integer
                                For ii7 = 0 To TempGridCheckMarksSelectionBooks.SelectedCount - 1 Step 1
                                    IdBook = CType(TempGridCheckMarksSelectionBooks.GetSelectedRow(ii7), DataRowView)("cve_bloq")
                                    If IdBook = SourceId Then
                                        TempGridCheckMarksSelectionSub.SelectRow(m, True)

                                    End If
                                Next
                            End If
                        End If

                        'Vistas
                        If SourceType = 2 Then
                            If TempGridCheckMarksSelectionVistas.SelectedCount > 0 Then

                                For ii7 = 0 To TempGridCheckMarksSelectionVistas.SelectedCount - 1 Step 1
                                    Dim IdView As String = CType(TempGridCheckMarksSelectionVistas.GetSelectedRow(ii7), DataRowView)("Id").ToString.Trim
                                    ' IdView is text and SourceId is an Integer, so the comparison
                                    ' relies on implicit conversion. A non-numeric view Id throws,
                                    ' and the Catch below reports the error.
                                    If IdView = SourceId Then
                                        TempGridCheckMarksSelectionSub.SelectRow(m, True)

                                    End If
                                Next
                            End If
                        End If
                        'Rerportes
                        If SourceType = 3 Then

                            If TempGridCheckMarksSelectionReportes.SelectedCount > 0 Then
                                Dim IdReporte As String
                                For ii7 = 0 To TempGridCheckMarksSelectionReportes.SelectedCount - 1 Step 1
                                    IdReporte = CType(TempGridCheckMarksSelectionReportes.GetSelectedRow(ii7), DataRowView)("Id").ToString.Trim
                                    If IdReporte = SourceId Then
                                        TempGridCheckMarksSelectionSub.SelectRow(m, True)
                                    End If

                                Next


                            End If
                        End If
                        ' m advances once per subset row, outside the type checks, so it stays
                        ' equal to i7.
                        m = m + 1
                    Next
                End If

                'Reiniciar
                m = 0

                ' Both counter sets are written with the same values, so each page's next commit
                ' compares against the selection as it stands after this fan-out.
                ContadorVistas = TempGridCheckMarksSelectionVistas.SelectedCount
                ContadorFiltros = TempGridCheckMarksSelectionFiltros.SelectedCount
                ContadorAyuda = TempGridCheckMarksSelectionAyuda.SelectedCount
                ContadorReportes = TempGridCheckMarksSelectionReportes.SelectedCount
                ContadorSubconjunto = TempGridCheckMarksSelectionSub.SelectedCount
                ContadorIntegrador = TempGridCheckMarksSelectionIntergrador.SelectedCount
                ContadorF4 = TempGridCheckMarksSelectionF4.SelectedCount

                ContadorVistasTEMP = TempGridCheckMarksSelectionVistas.SelectedCount
                ContadorFiltrosTEMP = TempGridCheckMarksSelectionFiltros.SelectedCount
                ContadorAyudaTEMP = TempGridCheckMarksSelectionAyuda.SelectedCount
                ContadorReportesTEMP = TempGridCheckMarksSelectionReportes.SelectedCount
                ContadorSubconjuntoTEMP = TempGridCheckMarksSelectionSub.SelectedCount
                ContadorIntegradorTEMP = TempGridCheckMarksSelectionIntergrador.SelectedCount
                ContadorF4TEMP = TempGridCheckMarksSelectionF4.SelectedCount

            Catch ex As Exception
                ' Any failure stops the remaining sections, and the counters above are not
                ' updated. The Finally block still restores the cursor, the flag and the wait
                ' form.
                ShowCheckError(ex)

            Finally
                ' The flag is re-enabled here on every exit path. If this line were skipped, every
                ' later validation would silently do nothing.
                Cursor = Cursors.Default
                bEnableEvents = True
                'Cerrar Ventana de Espere
                If SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.CloseWaitForm()
                End If
            End Try
        End If
    End Function

    ''' <summary>
    ''' Goes from views back to books: each selected view's Book maps to a header table, and every
    ''' Books row with the same header table is ticked. Then, if the view count changed since the
    ''' last sync, it runs the fan-out.
    ''' </summary>
    Private Function ValidarVistas()
        Try
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                If Not IsMdiChild Then
                    If Not SplashScreenManager1.IsSplashFormVisible Then
                        SplashScreenManager1.ShowWaitForm()
                    End If
                End If

                If SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.SetWaitFormCaption("Espere un momento...")
                End If
                'Comprobaciones de Tipo

                'Seleccion de Vistas
                If TempGridCheckMarksSelectionVistas.SelectedCount > 0 Then
                    Dim dataLayer As New CLS_MAESTRA With {.ConnectionString = ConnectionStringBiblioteca}
                    Dim table As String = String.Empty
                    Dim NameTable As String = String.Empty
                    Dim Contador As Integer = 0
                    For i = 0 To TempGridCheckMarksSelectionVistas.SelectedCount - 1 Step 1
                        table = dataLayer.GetHeaderTableName(CType(TempGridCheckMarksSelectionVistas.GetSelectedRow(i), DataRowView)("Book").ToString.Trim())
                        SetWaitDescription("Validando Vistas...." + table)
                        Contador = 0
                        ' Contador is reset for each view and steps once per Books row, so it
                        ' equals j. The book selection row and the grid row index stay aligned.
                        For j = 0 To GridViewBooks.DataRowCount - 1 Step 1
                            NameTable = dataLayer.GetHeaderTableName(GridViewBooks.GetRowCellValue(j, "des_bloq"))
                            If NameTable = table Then
                                TempGridCheckMarksSelectionBooks.SelectRow(Contador, True)
                            End If
                            Contador = Contador + 1
                        Next
                    Next
                    Dim CONTABOOKSSource As Integer = TempGridCheckMarksSelectionBooks.SelectedCount

                    ContadorVistasTEMP = TempGridCheckMarksSelectionVistas.SelectedCount
                    ' Only a change in count triggers the fan-out. Example: ContadorVistas is 2
                    ' and a third view is ticked, so 3 ≠ 2 and ValidarBooks("Vistas") runs. If one
                    ' view is swapped for another, the count stays 2 and the fan-out is skipped.
                    If ContadorVistasTEMP <> ContadorVistas Then
                        ' The flag must be set back to True before calling ValidarBooks, or its
                        ' guard would skip the whole fan-out. The nested call closes the wait form
                        ' and re-enables the flag itself before returning.
                        bEnableEvents = True
                        ValidarBooks("Vistas")
                        ' ValidarBooks has already stored this count. Setting it again here keeps
                        ' it current even if the call failed before reaching its counter updates.
                        ContadorVistas = TempGridCheckMarksSelectionVistas.SelectedCount
                    End If
                End If

            End If

        Catch ex As Exception
            ShowCheckError(ex)

        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
            'Cerrar Ventana de Espere
            If SplashScreenManager1.IsSplashFormVisible Then
                SplashScreenManager1.CloseWaitForm()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Goes from filters back to books: a Books row is ticked when its book's template equals the
    ''' filter's TemplateId and its nom_largo equals the filter's desc_doc. Then, if the filter
    ''' count changed since the last sync, it runs the fan-out.
    ''' </summary>
    Private Function ValidarFiltros()
        Try

            Dim ContadorV As Integer = 0
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                If Not IsMdiChild Then
                    If Not SplashScreenManager1.IsSplashFormVisible Then
                        SplashScreenManager1.ShowWaitForm()
                    End If
                End If

                If SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.SetWaitFormCaption("Espere un momento...")
                End If
                'Comprobaciones de Tipo
                'Filtros
                If TempGridCheckMarksSelectionFiltros.SelectedCount > 0 Then
                    For i = 0 To TempGridCheckMarksSelectionFiltros.SelectedCount - 1 Step 1

                        Dim gridFiltros As New GridView
                        Dim dataL As New CLS_MAESTRA With {.ConnectionString = ConnectionStringBiblioteca}
                        gridFiltros = GridViewBooks
                        ContadorV = 0
                        ' TemplateId is read as text and narrowed to Integer, so a blank value
                        ' throws and ends the whole validation in the Catch.
                        Dim Plantilla As Integer = CType(TempGridCheckMarksSelectionFiltros.GetSelectedRow(i), DataRowView)("TemplateId").ToString.Trim
                        Dim Descripcion As String = CType(TempGridCheckMarksSelectionFiltros.GetSelectedRow(i), DataRowView)("desc_doc").ToString.Trim
                        SetWaitDescription("Validando Filtros...." + CType(TempGridCheckMarksSelectionFiltros.GetSelectedRow(i), DataRowView)("filterdescrip").ToString.Trim)
                        For j = 0 To GridViewBooks.DataRowCount - 1 Step 1
                            ' Each Books row is resolved through CargarBookID and loaded with
                            ' GetBook once per selected filter. Three filters over 50 books makes
                            ' 150 loads.
                            Dim Bookid As Integer = CargarBookID(CType(GridViewBooks.GetRowCellValue(j, "cve_bloq"), Integer))
                            Dim NombreBoook As String = CType(GridViewBooks.GetRowCellValue(j, "nom_largo"), String)

                            Dim b As New CoreFoundation.eBook.BusinessLayer.CLS_Book
                            Dim bI As CLS_BookInfo = b.GetBook(Bookid)
                            ' Both conditions must hold: a book with the right template but a
                            ' different long name stays unticked.
                            If bI.TemplateId = Plantilla And Descripcion = NombreBoook Then
                                TempGridCheckMarksSelectionBooks.SelectRow(ContadorV, True)
                            End If
                            ContadorV = ContadorV + 1
                        Next

                    Next
                    Dim CONTABOOKSSource As Integer = TempGridCheckMarksSelectionBooks.SelectedCount

                    ContadorFiltrosTEMP = TempGridCheckMarksSelectionFiltros.SelectedCount
                    If ContadorFiltrosTEMP <> ContadorFiltros Then
                        ' The flag is set back to True before the call so that ValidarBooks' guard
                        ' lets it run.
                        bEnableEvents = True
                        ValidarBooks("Filtros")
                        ContadorFiltros = TempGridCheckMarksSelectionFiltros.SelectedCount
                    End If
                End If
            End If

        Catch ex As Exception
            ShowCheckError(ex)

        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
            'Cerrar Ventana de Espere
            If SplashScreenManager1.IsSplashFormVisible Then
                SplashScreenManager1.CloseWaitForm()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Goes from help entries back to books: each selected entry's BooksOrigen is compared with the
    ''' header table name of every Books row, and matching rows are ticked. Then, if the help count
    ''' changed since the last sync, it runs the fan-out.
    ''' </summary>
    Private Function ValidarAyuda()
        Try

            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                If Not IsMdiChild Then
                    If Not SplashScreenManager1.IsSplashFormVisible Then
                        SplashScreenManager1.ShowWaitForm()
                    End If
                End If

                If SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.SetWaitFormCaption("Espere un momento...")
                End If
                'Comprobaciones de Tipo
                'Ayuda
                Dim dataLayer As New CLS_MAESTRA With {.ConnectionString = ConnectionStringBiblioteca}
                Dim NameTableGrposVista As String = String.Empty
                Dim m As Integer = 0
                If TempGridCheckMarksSelectionAyuda.SelectedCount > 0 Then
                    'RECORRER EL ARREGLO DE BOOKS DE LA Grid
                    Dim Booksorigen As String
                    For i6 = 0 To TempGridCheckMarksSelectionAyuda.SelectedCount - 1 Step 1
                        Booksorigen = CType(TempGridCheckMarksSelectionAyuda.GetSelectedRow(i6), DataRowView)("BooksOrigen").ToString.Trim()
                        m = 0
                        SetWaitDescription("Validando Ayuda...." + CType(TempGridCheckMarksSelectionAyuda.GetSelectedRow(i6), DataRowView)("description").ToString.Trim)
                        For j = 0 To GridViewBooks.DataRowCount - 1 Step 1
                            ' m is reset for each help entry and steps once per Books row, so it
                            ' equals j.
                            NameTableGrposVista = dataLayer.GetHeaderTableName(GridViewBooks.GetRowCellValue(j, "des_bloq"))
                            ' The comparison is exact text equality. BooksOrigen is trimmed before
                            ' the loop, but the header table name is compared as returned.
                            If NameTableGrposVista = Booksorigen Then
                                TempGridCheckMarksSelectionBooks.SelectRow(m, True)
                            End If
                            m = m + 1
                        Next
                    Next
                    Dim CONTABOOKSSource As Integer = TempGridCheckMarksSelectionBooks.SelectedCount

                    ContadorAyudaTEMP = TempGridCheckMarksSelectionAyuda.SelectedCount
                    ' Uses the same count test as the other pages: only a change from the last
                    ' synced count runs ValidarBooks("Ayuda").
                    If ContadorAyudaTEMP <> ContadorAyuda Then
                        bEnableEvents = True
                        ValidarBooks("Ayuda")
                        ContadorAyuda = TempGridCheckMarksSelectionAyuda.SelectedCount
                    End If
                End If
            End If
        Catch ex As Exception
            ShowCheckError(ex)

        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
            'Cerrar Ventana de Espere
            If SplashScreenManager1.IsSplashFormVisible Then
                SplashScreenManager1.CloseWaitForm()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Goes from F4 entries back to books: a Books row is ticked when its book's template equals
    ''' the entry's IdPlantilla and its nom_largo equals the entry's Plantilla text. Then, if the F4
    ''' count changed since the last sync, it runs the fan-out.
    ''' </summary>
    Private Function ValidarF4()
        Try

            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                If Not IsMdiChild Then
                    If Not SplashScreenManager1.IsSplashFormVisible Then
                        SplashScreenManager1.ShowWaitForm()
                    End If
                End If

                If SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.SetWaitFormCaption("Espere un momento...")
                End If
                'Comprobaciones de Tipo
                'F4s
                Dim Contador As Integer = 0
                If TempGridCheckMarksSelectionF4.SelectedCount > 0 Then
                    For i7 = 0 To TempGridCheckMarksSelectionF4.SelectedCount - 1 Step 1
                        ' IdPlantilla is read as text and narrowed to Integer, so an empty value
                        ' throws and is reported by the Catch.
                        Dim Plantilla As Integer = CType(TempGridCheckMarksSelectionF4.GetSelectedRow(i7), DataRowView)("IdPlantilla").ToString.Trim
                        Dim Descripcion As String = CType(TempGridCheckMarksSelectionF4.GetSelectedRow(i7), DataRowView)("Plantilla").ToString.Trim
                        Contador = 0
                        SetWaitDescription("Validando Ayuda(F4)...." + CType(TempGridCheckMarksSelectionF4.GetSelectedRow(i7), DataRowView)("NombreCampo").ToString.Trim)
                        For j = 0 To GridViewBooks.DataRowCount - 1 Step 1
                            ' As in ValidarFiltros, each book is resolved with CargarBookID and
                            ' loaded with GetBook once per selected F4 entry.
                            Dim Bookid As Integer = CargarBookID(CType(GridViewBooks.GetRowCellValue(j, "cve_bloq"), Integer))
                            Dim NombreBoook As String = CType(GridViewBooks.GetRowCellValue(j, "nom_largo"), String)

                            Dim b As New CoreFoundation.eBook.BusinessLayer.CLS_Book
                            Dim bI As CLS_BookInfo = b.GetBook(Bookid)
                            ' Contador equals j here, so the Books selection is ticked at the same
                            ' index as the matching grid row.
                            If Plantilla = bI.TemplateId And Descripcion = NombreBoook Then
                                TempGridCheckMarksSelectionBooks.SelectRow(Contador, True)
                            End If

                            Contador = Contador + 1

                        Next

                    Next
                    Dim CONTABOOKSSource As Integer = TempGridCheckMarksSelectionBooks.SelectedCount

                    ContadorF4TEMP = TempGridCheckMarksSelectionF4.SelectedCount
                    If ContadorF4TEMP <> ContadorF4 Then
                        ' The flag is re-enabled before the fan-out because ValidarBooks does
                        ' nothing while it is False. Afterwards the F4 count is stored as the new
                        ' baseline.
                        bEnableEvents = True
                        ValidarBooks("F4")
                        ContadorF4 = TempGridCheckMarksSelectionF4.SelectedCount
                    End If
                End If
            End If
        Catch ex As Exception
            ShowCheckError(ex)

        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
            'Cerrar Ventana de Espere
            If SplashScreenManager1.IsSplashFormVisible Then
                SplashScreenManager1.CloseWaitForm()
            End If
        End Try

    End Function

End Class

End Namespace
