' Copies configuration objects that are checked on a wizard's selection grids from a library
' database into the current book database when the integrators page is committed. Each object is
' read through the business layer while CONFIG.SystemConnectionString points at
' ConnectionStringBiblioteca, and written after it is switched to ConnectionStringActual, so that
' global is shared state that every step flips back and forth. Objects are matched across the two
' databases by description, name or code rather than by id, and the ids in the current database
' are looked up again before each save. The blocks run in a fixed order: books, views, filters,
' helps, help fields, reports, subsets and integrators. Because of that order, objects copied
' earlier in the same commit can be found by name in later blocks. SetWaitDescription reports
' progress on the shared splash wait form.
#Region "Imports"

Imports LORVAVEX.EVRERA.Utilities
Imports LORVAVEX.EVRERA.DataHelper
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.EVRERA.Constants

Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

#End Region

Namespace eBook.Forms

#Region "CHECKLIST"

Partial Public Class xAsisCheckBiblio

#Region "Variables"

    ''' <summary>
    ''' Runs the whole copy synchronously inside one Try block. The first exception stops processing
    ''' of all remaining selections and shows its message. The Finally block then restores the
    ''' cursor, the event flag, the wait form and the global connection string. This code does not
    ''' roll back objects saved before the failure.
    ''' </summary>
    Private Sub IntegradoresWizardPage_PageCommit(sender As Object, e As EventArgs) Handles IntegradoresWizardPage.PageCommit

        ' bEnableEvents also works as a reentrancy guard. It is cleared below for the length of
        ' the copy and set back only in Finally, so a commit raised while one is running returns
        ' at once.
        If Not bEnableEvents Then Exit Sub
        ' ValidarIntegradores runs only when at least one integrator row is checked, and it runs
        ' before any object is copied.
        If TempGridCheckMarksSelectionIntergrador.SelectedCount > 0 Then
            ValidarIntegradores()
        End If


        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor

        ' Counts processed books only to build the 'Book #n de total' progress text.
        Dim BookCounter As Integer = 0
        Me.Cursor = Cursors.WaitCursor

        'Muestra Pantalla de Progreso
        If Not Me.IsMdiChild Then
            If Not SplashScreenManager1.IsSplashFormVisible Then
                SplashScreenManager1.ShowWaitForm()
            End If
        End If
        ' The caption is set whether the wait form was opened here or was already visible.
        If SplashScreenManager1.IsSplashFormVisible = True Then
            SplashScreenManager1.SetWaitFormCaption("Espere un momento...")
        End If

        Try
            ConnectionStringBiblioteca = ConnectionStringBiblioteca
            ' ConnectionStringActual is taken from CONFIG.CONN_STRING_BOOK. The global connection
            ' string is switched to it before every save and restored to it at the end.
            ConnectionStringActual = LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_BOOK

            'BOOKS
            If TempGridCheckMarksSelectionBooks.SelectedCount > 0 Then
                For j As Integer = 0 To TempGridCheckMarksSelectionBooks.SelectedCount - 1

                    BookCounter = BookCounter + 1
                    ' The progress text shows the running count against the checked total, for
                    ' example 'Book #2 de 5' for the second of five checked books.
                    SetWaitDescription("Book #" & BookCounter & " de " & TempGridCheckMarksSelectionBooks.SelectedCount)

                    LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                    ' The book id comes from the CVE_BLOQ column of the checked row. A value that
                    ' is not numeric makes the Integer conversion throw, which ends the commit in
                    ' the Catch block.
                    Dim bookId As Integer = CType((CType(TempGridCheckMarksSelectionBooks.GetSelectedRow(j), DataRowView)("CVE_BLOQ").ToString().Trim()), Integer)

                    Dim cls_book As New MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                    Dim bookinfoBiblioteca As MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo = cls_book.GetBook(bookId)

                    ' A new CLS_BookInfo is filled field by field instead of reusing the library
                    ' object, so the library book's id is not among the values passed on.
                    Dim bookInfo As New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo
                    bookInfo.Name = bookinfoBiblioteca.Name
                    ' Table names are compared on their first five characters after trimming and
                    ' upper-casing. A library header table such as 'DBENC0007' starts with DBENC
                    ' and is not copied, leaving HeaderTableName at the new object's default. A
                    ' name without that prefix is carried over unchanged. The detail table below
                    ' follows the same rule with DBDET. A Nothing table name throws on ToString
                    ' and ends the commit.
                    If (Mid(bookinfoBiblioteca.HeaderTableName.ToString.ToUpper.Trim, 1, 5) <> "DBENC") Then
                        bookInfo.HeaderTableName = bookinfoBiblioteca.HeaderTableName
                    End If
                    If (Mid(bookinfoBiblioteca.DetailTableName.ToString.ToUpper.Trim, 1, 5) <> "DBDET") Then
                        bookInfo.DetailTableName = bookinfoBiblioteca.DetailTableName
                    End If
                    ' The remaining flags, the description and the mandatory and optional
                    ' parameter and process settings are carried over as they are.
                    bookInfo.IsExcelBook = bookinfoBiblioteca.IsExcelBook
                    bookInfo.IsForModule = bookinfoBiblioteca.IsForModule
                    bookInfo.IsInternalBook = bookinfoBiblioteca.IsInternalBook
                    bookInfo.isMonthlyBook = bookinfoBiblioteca.isMonthlyBook
                    bookInfo.IsVirtualBook = bookinfoBiblioteca.IsVirtualBook
                    bookInfo.IsWorkSpace = bookinfoBiblioteca.IsWorkSpace
                    bookInfo.Description = bookinfoBiblioteca.Description
                    bookInfo.MandatoryParameters = bookinfoBiblioteca.MandatoryParameters
                    bookInfo.MandatoryProcess = bookinfoBiblioteca.MandatoryProcess
                    bookInfo.OptionalParameters = bookinfoBiblioteca.OptionalParameters
                    bookInfo.OptionalProcess = bookinfoBiblioteca.OptionalProcess


                    'TEMPLATE
                    SetWaitDescription("Obteniendo Book origen..." & bookinfoBiblioteca.Description)
                    ' The library template is loaded by the book's TemplateId and rebuilt as a new
                    ' CLS_Template. The copy carries only the description, type, fields and pages,
                    ' so it has no library template id.
                    Dim tpBiblioteca As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template(bookinfoBiblioteca.TemplateId)

                    Dim fields As MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = tpBiblioteca.Fields
                    Dim tp As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template
                    With tp
                        .Description = tpBiblioteca.Description
                        .TemplateType = tpBiblioteca.TemplateType
                        .Fields = fields
                        .Pages = tpBiblioteca.Pages
                    End With

                    ' The switch to ConnectionStringActual comes before VerifyBookStruct. That
                    ' call receives the rebuilt book and template wrapped in a CLS_BookStructure,
                    ' with bookExists passed by reference.
                    LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringActual
                    Dim bookExists As Boolean = False
                    Dim l As Integer = New MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book().VerifyBookStruct(New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookStructure("eBook", bookInfo, "", tp), bookExists)

                Next
            End If


            'VISTAS CASO TIPO REPORTE
            If TempGridCheckMarksSelectionVistas.SelectedCount > 0 Then
                ' Views: each view is read from the library, and its parent template and book are
                ' turned into names. The current-database ids for the view, the parent and the
                ' book are then found from those names before saving.
                LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                For j As Integer = 0 To TempGridCheckMarksSelectionVistas.SelectedCount - 1

                    SetWaitDescription("Obteniendo Vista origen...")
                    ' The view id comes from the Id column of the checked row.
                    Dim viewId As Integer = CType((CType(TempGridCheckMarksSelectionVistas.GetSelectedRow(j), DataRowView)("Id").ToString().Trim()), Integer)

                    LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                    Dim vW_biblioteca As MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View
                    vW_biblioteca = Nothing
                    vW_biblioteca = New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View(viewId)

                    SetWaitDescription("Obteniendo Vista origen..." & vW_biblioteca.Description)
                    Dim fields As Integer = vW_biblioteca.Fields.Count
                    Dim pages As Integer = 0
                    If Not vW_biblioteca.Pages Is Nothing Then
                        pages = vW_biblioteca.Pages.Count
                    End If
                    Dim relatedTpId As Integer = vW_biblioteca.ParentTemplate
                    ' The parent template id is loaded as a CLS_View and cast to CLS_Template to
                    ' read its Description. That name, not the id, identifies the parent in the
                    ' current database.
                    Dim relatedVw_biblioteca As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View(relatedTpId)
                    Dim relatedTpName As String = CType(relatedVw_biblioteca, MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template).Description
                    Dim bookId As Integer = (vW_biblioteca).BookId
                    Dim cls_book As New MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                    ' The book name is read while the library connection is active. It becomes the
                    ' key for finding the same book in the current database.
                    Dim bookBiblioteca As String = cls_book.GetBookName(bookId)

                    LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringActual
                    Dim VW As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View
                    Dim VW_ As MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View = Nothing
                    VW_ = New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View
                    VW_.Id = 0
                    ' The view's own id is looked up by its description in the current database
                    ' rather than taken from the library id.
                    VW_.Id = VW.GetId(vW_biblioteca.Description)
                    VW_.ParentTemplate = VW.GetId(relatedTpName)
                    ' cls_book was created while the library connection was active. Its
                    ' ConnectionString is therefore set explicitly before GetId resolves the book
                    ' name in the current database.
                    cls_book.ConnectionString = ConnectionStringActual
                    VW_.BookId = cls_book.GetId(bookBiblioteca)
                    VW_.Description = vW_biblioteca.Description
                    VW_.Fields = vW_biblioteca.Fields
                    VW_.Pages = vW_biblioteca.Pages
                    VW_.Save()

                Next
            End If

            'FILTROS
            If TempGridCheckMarksSelectionFiltros.SelectedCount > 0 Then
                ' Filters: each filter is read from the library, and its template is turned into a
                ' view description. The copy is matched in the current database by filter
                ' description.
                Dim filterId As Integer = 0
                Dim TemplateFilter As MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters
                Dim vW_Biblioteca As MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View
                Dim relatedVew As MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View

                LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                For j As Integer = 0 To TempGridCheckMarksSelectionFiltros.SelectedCount - 1

                    SetWaitDescription("Obteniendo Filtro origen...")
                    ' The filter id comes from the NUM_DOC column of the checked row.
                    filterId = CType((CType(TempGridCheckMarksSelectionFiltros.GetSelectedRow(j), DataRowView)("NUM_DOC").ToString().Trim()), Integer)
                    LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringBiblioteca

                    TemplateFilter = Nothing
                    TemplateFilter = New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters(filterId)

                    SetWaitDescription("Obteniendo Filtro origen..." & TemplateFilter.FilterDescription)
                    vW_Biblioteca = New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View(TemplateFilter.TemplateId)
                    ' The filter's template is opened as a CLS_View, and its CLS_Template
                    ' description is kept as the name to look up in the current database.
                    Dim relatedTpName As String = CType(vW_Biblioteca, MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template).Description

                    LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringActual
                    Dim newTemplateFilter As MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters = New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters
                    newTemplateFilter.FilterId = 0
                    ' The shared GetFilterId lookup by description runs after the switch to
                    ' ConnectionStringActual, so it searches the current database.
                    newTemplateFilter.FilterId = MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters.GetFilterId(TemplateFilter.FilterDescription)
                    newTemplateFilter.FilterDescription = TemplateFilter.FilterDescription
                    relatedVew = New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View()
                    ' TemplateId is resolved by the template's name in the current database. The
                    ' views block runs first, so a view copied in the same commit can be found
                    ' here.
                    newTemplateFilter.TemplateId = relatedVew.GetId(relatedTpName)
                    newTemplateFilter.FilterSelection = TemplateFilter.FilterSelection
                    ' The detail list always starts empty. When the library filter's
                    ' FilterCollection is Nothing, the filter is saved with no details. Otherwise
                    ' each detail is rebuilt property by property into a new
                    ' CLS_TemplateFilters_Detail.
                    newTemplateFilter.FilterCollection = New List(Of MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail)

                    If Not TemplateFilter.FilterCollection Is Nothing Then
                        For Each tp As MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail In TemplateFilter.FilterCollection
                            Dim temp As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail
                            temp.VariableName = tp.VariableName
                            temp.Concatena = tp.Concatena
                            temp.FieldName = tp.FieldName
                            temp.FieldDescription = tp.FieldDescription
                            temp.FieldBookType = tp.FieldBookType
                            temp.SectionType = tp.SectionType
                            temp.Operator = tp.Operator
                            temp.DefValue = tp.DefValue
                            newTemplateFilter.FilterCollection.Add(temp)
                        Next
                    End If
                    Dim newId As Integer = newTemplateFilter.Save()

                Next
            End If


            'AYUDAS 
            If TempGridCheckMarksSelectionAyuda.SelectedCount > 0 Then
                LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                Dim TableHelp As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_HELP

                For j As Integer = 0 To TempGridCheckMarksSelectionAyuda.SelectedCount - 1

                    SetWaitDescription("Obteniendo Ayuda origen...")
                    ' The help id comes from the ID column of the checked row.
                    Dim andId As Integer = CType((CType(TempGridCheckMarksSelectionAyuda.GetSelectedRow(j), DataRowView)("ID").ToString().Trim()), Integer)

                    LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                    Dim TableHelpInfo As MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo = Nothing
                    TableHelpInfo = New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo
                    TableHelpInfo = TableHelp.GetHelp(andId)

                    SetWaitDescription("Obteniendo Ayuda origen..." & TableHelpInfo.Description)
                    Dim cls_book As New MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                    ' The help stores a table name. GetBookId maps it to a library book id, and
                    ' GetBookName turns that into the book's name, which is the key carried
                    ' across.
                    Dim bookId As Integer = cls_book.GetBookId(TableHelpInfo.TableName)
                    Dim bookName As String = cls_book.GetBookName(bookId)

                    Dim filterName As String = ""
                    ' The filter name is fetched only for a positive FilterId. With 0 or less,
                    ' filterName stays empty and no filter is resolved for the copy.
                    If TableHelpInfo.FilterId > 0 Then
                        Dim filter As New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters(TableHelpInfo.FilterId)
                        filterName = filter.FilterDescription
                    End If

                    LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringActual
                    Dim HP As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_HELP
                    Dim ayuda As New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo
                    ayuda.Id = 0
                    ' The Id is looked up by description in the current database rather than taken
                    ' from the library.
                    ayuda.Id = HP.GetHelpId(TableHelpInfo.Description)
                    ayuda.Field1 = TableHelpInfo.Field1
                    ayuda.Field2 = TableHelpInfo.Field2
                    ayuda.Field3 = TableHelpInfo.Field3
                    ayuda.Field4 = TableHelpInfo.Field4
                    ayuda.Field5 = TableHelpInfo.Field5
                    ayuda.Field6 = TableHelpInfo.Field6
                    ayuda.Header1 = TableHelpInfo.Header1
                    ayuda.Header2 = TableHelpInfo.Header2
                    ayuda.Header3 = TableHelpInfo.Header3
                    ayuda.Header4 = TableHelpInfo.Header4
                    ayuda.Header5 = TableHelpInfo.Header5
                    ayuda.Header6 = TableHelpInfo.Header6
                    Dim oBook As New MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                    Dim oBookInfo As New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo
                    ' TableName is not copied from the library. The book found by name in the
                    ' current database supplies its HeaderTableName, so a header table that has a
                    ' different name in each database is written with the current one.
                    oBookInfo = oBook.GetBook(bookName)
                    ayuda.TableName = oBookInfo.HeaderTableName
                    ayuda.Description = TableHelpInfo.Description
                    ayuda.Code = TableHelpInfo.Code
                    ' Status is set to Activo whatever the library help's status was.
                    ayuda.Status = MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo.eStatus.Activo
                    If (TableHelpInfo.FilterId > 0) Then
                        Dim FILT As New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters
                        ' The filter is resolved by the name read from the library. The filters
                        ' block runs before this one, so a filter copied in the same commit can be
                        ' found here.
                        ayuda.FilterId = MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters.GetFilterId(filterName)
                    End If
                    Dim newId As Integer = HP.Save(ayuda)

                Next
            End If

            'Reemplaza el Query
            Dim stForQuery As String = String.Empty
            stForQuery = "SELECT tab_id as id, descrip as description FROM dbTAB_EST WHERE CLAVE like 'AF4%' AND ESTATUS = 'A'"
            Dim DTbiblioteca As DataTable
            DTbiblioteca = SqlHelper.ExecuteDatatable(stForQuery, ConnectionStringBiblioteca)
            stForQuery = "SELECT tab_id as id, descrip as description FROM dbTAB_EST WHERE CLAVE like 'AF4%' AND ESTATUS = 'A'"
            Dim DTbiblioteca2 As DataTable
            DTbiblioteca2 = SqlHelper.ExecuteDatatable(stForQuery, ConnectionStringActual)
            If TempGridCheckMarksSelectionF4.SelectedCount > 0 Then
                For j As Integer = 0 To TempGridCheckMarksSelectionF4.SelectedCount - 1
                    ' The ID column serves both as the library help id for the lookup and as the
                    ' key value in the update's WHERE clause. It reaches an Integer through an
                    ' implicit String conversion.
                    Dim id As Integer = (CType(TempGridCheckMarksSelectionF4.GetSelectedRow(j), DataRowView)("ID").ToString().Trim())
                    SetWaitDescription("Obteniendo Campo para Ayuda..." & id)
                    Dim clavaAyuda As Integer = (CType(TempGridCheckMarksSelectionF4.GetSelectedRow(j), DataRowView)("ID").ToString().Trim())
                    Dim DRbiblioteca() As DataRow = DTbiblioteca.Select("Id=" & clavaAyuda)
                    Dim buscar As String = ""
                    If Not DRbiblioteca Is Nothing Then
                        If DRbiblioteca.Length > 0 Then
                            buscar = DRbiblioteca(0)("Description").ToString().Trim()
                        End If
                    End If
                    Dim idProd2 As Integer = 0
                    ' The library id is mapped to a current id through the description. For
                    ' example, library row 15 'Clientes' and current row 42 'Clientes' give
                    ' idProd2 = 42. When no current row matches, idProd2 stays 0 and 0 is written.
                    ' Quotes are doubled for the DataTable filter syntax.
                    Dim DRbiblioteca2() As DataRow = DTbiblioteca2.Select("Description='" & buscar.Replace("'", "''") & "'")
                    If Not DRbiblioteca2 Is Nothing Then
                        If DRbiblioteca2.Length > 0 Then
                            idProd2 = (DRbiblioteca2(0)("Id").ToString().Trim())
                        End If
                    End If
                    SetWaitDescription("Actualizando Campo..." & id)
                    Dim nombreTablaF4 As String = (CType(TempGridCheckMarksSelectionF4.GetSelectedRow(j), DataRowView)("NombreTabla").ToString().Trim())
                    Dim nombreCampoAyuda As String = (CType(TempGridCheckMarksSelectionF4.GetSelectedRow(j), DataRowView)("ClaveCampo").ToString().Trim())
                    Dim nombreCampoId As String = (CType(TempGridCheckMarksSelectionF4.GetSelectedRow(j), DataRowView)("NombreIdCampo").ToString().Trim())
                    ' The table, column and key column names come from the NombreTabla, ClaveCampo
                    ' and NombreIdCampo columns of the checked row and are concatenated into the
                    ' statement. With the example above, the help column is set to 42 where the
                    ' key column equals 15.
                    stForQuery = "UPDATE " & nombreTablaF4 & " SET " & nombreCampoAyuda & "=" & idProd2 & " WHERE " & nombreCampoId & "=" & id
                    SqlHelper.ExecuteNonQuery(stForQuery, ConnectionStringActual)
                Next
            End If

            'REPORTES
            If TempGridCheckMarksSelectionReportes.SelectedCount > 0 Then
                LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                Dim clsBAL As New MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                ' GetBookSimpleReport is called on a fresh CLS_Book under each connection, giving
                ' one list per database.
                Dim tablasBiblioteca As DataTable = clsBAL.GetBookSimpleReport()

                LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringActual
                clsBAL = New MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                Dim tablasProductivo As DataTable = clsBAL.GetBookSimpleReport()

                LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                Dim bo As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL
                Dim dtHelpTable As DataTable = bo.GetSimpleHelpTable()
                For j As Integer = 0 To TempGridCheckMarksSelectionReportes.SelectedCount - 1

                    ' The report id comes from the ID column through an implicit String to Integer
                    ' conversion.
                    Dim id As Integer = (CType(TempGridCheckMarksSelectionReportes.GetSelectedRow(j), DataRowView)("ID").ToString().Trim())
                    SetWaitDescription("Obteniendo Reporte..." & id)

                    LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                    Dim oRBI As New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo
                    oRBI = bo.GetReport(id)
                    Dim nombre As String = oRBI.Name
                    Dim listaVariables As List(Of MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo) = bo.GetReportVariables(id)
                    SetWaitDescription("Obteniendo Reporte...#" & id & "-" & oRBI.Name)
                    Dim oFBO As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_FileAttach
                    ' The library report's attachment is read under the dbCONF_REPORTES key and
                    ' the report id. It is copied only after the report is saved, because the
                    ' target attachment is keyed by the new report id.
                    Dim oFII As MINETRA.CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo = oFBO.GetFileAttach("dbCONF_REPORTES", id, True)

                    Dim arrayNuevas As New ArrayList
                    Dim arrayActualizar As New ArrayList

                    ' newSql starts as the library SQL. Library table names in it are rewritten to
                    ' the current database's names before the save.
                    Dim newSql As String = oRBI.SQLStatement

                    For Each table As DataRow In tablasBiblioteca.Rows

                        Dim bookEncabezado As String = table("tab_enc").ToString.Trim
                        Dim bookDetalle As String = table("tab_det").ToString.Trim

                        Dim index As Integer = 0
                        Dim index2 As Integer = 0

                        ' InStr with compare 0 does a binary search of the upper-cased SQL for the
                        ' table name followed by a space. It returns the 1-based position, or 0
                        ' when not found. A name followed directly by a line break, a parenthesis
                        ' or the end of the text is not detected, so it is not remapped.
                        index = InStr(newSql.ToUpper(), bookEncabezado.ToUpper() & " ", 0)

                        ' Only DBENC-prefixed header tables are remapped, and the current book
                        ' with the same des_bloq supplies the replacement. If there is no such
                        ' book, drProductivo(0) throws and the Catch ends the commit. Both names
                        ' are stored in upper case so the regex match values line up with
                        ' arrayNuevas.
                        If (index <> 0 And Mid(bookEncabezado.ToUpper(), 1, 5) = "DBENC") Then
                            Dim descBook As String = table("des_bloq").ToString.Trim
                            Dim drProductivo() As DataRow = tablasProductivo.Select("des_bloq='" & descBook.Replace("'", "''") & "'")
                            Dim clavBookProd As String = drProductivo(0)("tab_ENC").ToString.Trim
                            arrayNuevas.Add(bookEncabezado.ToUpper())
                            arrayActualizar.Add(clavBookProd.ToUpper())

                        End If

                        index2 = InStr(newSql.ToUpper(), bookDetalle.ToUpper() & " ", 0)

                        ' Detail tables follow the same rule, using the DBDET prefix and the
                        ' tab_DET column of the current book.
                        If (index2 <> 0 And Mid(bookDetalle.ToUpper(), 1, 5) = "DBDET") Then
                            Dim descBook As String = table("des_bloq").ToString.Trim
                            Dim drProductivo() As DataRow = tablasProductivo.Select("des_bloq='" & descBook.Replace("'", "''") & "'")
                            Dim clavBookProd As String = drProductivo(0)("tab_DET").ToString.Trim
                            arrayNuevas.Add(bookDetalle.ToUpper())
                            arrayActualizar.Add(clavBookProd.ToUpper())
                        End If


                    Next

                    ' arrayNuevas and arrayActualizar are parallel lists: entry i of the first is
                    ' replaced by entry i of the second. If a name was added twice, IndexOf picks
                    ' its first mapping.
                    If arrayNuevas.Count > 0 Then
                        Dim i As Integer = 0
                        Dim terminar As Integer = arrayNuevas.Count - 1
                        i = 0
                        Dim patron As String = ""
                        ' Builds an alternation of the escaped names. For example, DBENC007 and
                        ' DBDET007 mapped to DBENC012 and DBDET012 give \b(?:DBENC007|DBDET007)\b.
                        ' That pattern turns 'FROM DBENC007 E JOIN DBDET007 D' into 'FROM DBENC012
                        ' E JOIN DBDET012 D'. The word boundaries keep DBENC007 from matching
                        ' inside DBENC0071.
                        While i <= terminar
                            patron = patron & If(i > 0, "|", "") & Regex.Escape(arrayNuevas(i).ToString())
                            i = i + 1
                        End While
                        ' ToUpper runs before the replacement, so once any table is remapped the saved
                        ' SQL is entirely upper case, string literals included. When nothing
                        ' matched, the statement is saved in its original case.
                        newSql = Regex.Replace(newSql.ToUpper(), "\b(?:" & patron & ")\b", Function(m As Match) arrayActualizar(arrayNuevas.IndexOf(m.Value)).ToString())
                    End If


                    LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringActual
                    Dim bboVieja As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL
                    ' The report is matched by name in the current database. When nothing with a
                    ' positive Id comes back, a blank CLS_ReportInfo is used instead.
                    Dim newReport As MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo = bboVieja.GetReport(nombre)
                    If newReport Is Nothing OrElse Not newReport.Id > 0 Then
                        newReport = New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo
                    End If

                    With newReport
                        ' The library properties and the rewritten SQL are written onto the
                        ' matched or blank report. Its Id is left as found.
                        .Name = oRBI.Name
                        .Description = oRBI.Description
                        .ReportType = oRBI.ReportType
                        .ActualizarPorChk = oRBI.ActualizarPorChk
                        .StoredProcedure = oRBI.StoredProcedure
                        .SQLStatement = newSql

                        ' Variables are rebuilt one by one. A Nothing or empty list saves the
                        ' report with no variables.
                        Dim newVariablesList As New List(Of MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo)
                        If Not listaVariables Is Nothing Then
                            If listaVariables.Count > 0 Then
                                'LISTA VARIABLES
                                For Each tpd As MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo In listaVariables
                                    Dim newTempDetail As New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo
                                    newTempDetail.FilterName = tpd.FilterName
                                    newTempDetail.FilterPrompt = tpd.FilterPrompt
                                    newTempDetail.FieldType = tpd.FieldType
                                    newTempDetail.CompareOperator = tpd.CompareOperator
                                    newTempDetail.DefaultValue = tpd.DefaultValue
                                    ' HelpId is remapped by description through the two AF4 help
                                    ' lists, the same way as in the help fields block. An
                                    ' unmatched help becomes 0, and a HelpId of 0 or less keeps
                                    ' the new object's default.
                                    If tpd.HelpId > 0 Then
                                        Dim DRbiblioteca3() As DataRow = DTbiblioteca.Select("Id=" & tpd.HelpId)
                                        Dim buscar2 As String = ""
                                        If Not DRbiblioteca3 Is Nothing Then
                                            If DRbiblioteca3.Length > 0 Then
                                                buscar2 = DRbiblioteca3(0)("Description").ToString().Trim()
                                            End If
                                        End If
                                        Dim idProd3 As Integer = 0
                                        Dim DRbiblioteca4() As DataRow = DTbiblioteca2.Select("Description='" & buscar2.Replace("'", "''") & "'")
                                        If Not DRbiblioteca4 Is Nothing Then
                                            If DRbiblioteca4.Length > 0 Then
                                                idProd3 = (DRbiblioteca4(0)("Id").ToString().Trim())
                                            End If
                                        End If
                                        newTempDetail.HelpId = idProd3
                                    End If
                                    newVariablesList.Add(newTempDetail)
                                Next
                            End If
                        End If

                        bboVieja.Save(newReport, newVariablesList)

                        ' The report id is read from newReport after Save and becomes the key for
                        ' the copied attachment.
                        Dim newReportId As Integer = newReport.Id

                        ' The attachment is copied only when the library report had one with a
                        ' positive Id. An existing attachment of the current report is reused and
                        ' overwritten; otherwise a new one is bound to dbCONF_REPORTES and the new
                        ' report id. AttachDate is set to the time of the copy.
                        If Not oFII Is Nothing AndAlso oFII.Id > 0 Then
                            Dim attachBO As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_FileAttach
                            Dim oFIFinal As MINETRA.CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo = attachBO.GetFileAttach("dbCONF_REPORTES", newReportId, False)
                            If oFIFinal Is Nothing OrElse oFIFinal.Id <= 0 Then
                                oFIFinal = New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo
                                oFIFinal.ProgramSec = "dbCONF_REPORTES"
                                oFIFinal.IdSec = newReportId
                            End If
                            oFIFinal.AttachDate = Now
                            oFIFinal.FileName = oFII.FileName
                            oFIFinal.FileData = oFII.FileData

                            attachBO.Save(oFIFinal)
                        End If

                    End With
                Next
            End If


            'SUBCONJUNTOS
            If TempGridCheckMarksSelectionSub.SelectedCount > 0 Then
                ' Subsets: one CLS_SubSet instance, named TemplateFilter here, reads every library
                ' subset. The copy is matched in the current database by its Code.
                Dim TemplateFilter As MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet

                LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                TemplateFilter = New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet
                For j As Integer = 0 To TempGridCheckMarksSelectionSub.SelectedCount - 1

                    SetWaitDescription("Obteniendo SUBCONJUNTO origen...")
                    ' The subset id comes from the NUM_DOC column of the checked row.
                    Dim subsetId As Integer = CType((CType(TempGridCheckMarksSelectionSub.GetSelectedRow(j), DataRowView)("NUM_DOC").ToString().Trim()), Integer)

                    LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                    Dim subSetInfo As MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo
                    subSetInfo = Nothing
                    subSetInfo = TemplateFilter.GetSubSetConfiguration(subsetId)
                    ' Code is the key used to find the same subset in the current database.
                    Dim newCode As String = subSetInfo.Code

                    SetWaitDescription("Obteniendo SUBCONJUNTO origen..." & subSetInfo.Code)
                    Dim relatedObjectName As String = ""
                    ' The source travels as a name: the book name, report name or view description
                    ' read from the library. Table and any other SourceType keep an empty name.
                    ' The type and name are resolved to an active SourceId before the save.
                    Select Case subSetInfo.SourceType
                        Case Is = MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo.eSubSetSourceType.Table
                            relatedObjectName = ""
                        Case Is = MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo.eSubSetSourceType.Documental
                            Dim bookId As Integer = subSetInfo.SourceId
                            Dim cls_book As New MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                            Dim bookBiblioteca As String = cls_book.GetBookName(bookId)
                            relatedObjectName = bookBiblioteca
                        Case Is = MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo.eSubSetSourceType.ReportTable
                            Dim reportId As Integer = subSetInfo.SourceId
                            Dim Rb As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL
                            Dim reportName As String = Rb.GetReportName(reportId)
                            relatedObjectName = reportName
                        Case Is = MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo.eSubSetSourceType.ViewDocument
                            Dim ViewId As Integer = subSetInfo.SourceId
                            Dim vw As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View(ViewId)
                            Dim caseName As String = CType(vw, MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template).Description
                            relatedObjectName = caseName
                    End Select

                    LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringActual
                    Dim subSetObj As New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet
                    ' The lookup by code runs after the switch to ConnectionStringActual. When
                    ' nothing with a positive Id is found, a blank CLS_SubsetInfo is filled and
                    ' saved.
                    Dim subsetProductivo As MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo = subSetObj.GetSubSetConfiguration(newCode)
                    If subsetProductivo Is Nothing OrElse Not subsetProductivo.Id > 0 Then
                        subsetProductivo = New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo
                    End If

                    subsetProductivo.AllowNew = subSetInfo.AllowNew
                    subsetProductivo.AllowEdit = subSetInfo.AllowEdit
                    subsetProductivo.AllowEditOnGrid = subSetInfo.AllowEditOnGrid
                    subsetProductivo.AllowDelete = subSetInfo.AllowDelete
                    subsetProductivo.Code = subSetInfo.Code
                    subsetProductivo.DisplayEmailButton = subSetInfo.DisplayEmailButton
                    subsetProductivo.DisplayExcelButton = subSetInfo.DisplayExcelButton
                    subsetProductivo.DisplayPreviewButton = subSetInfo.DisplayPreviewButton
                    subsetProductivo.MultiSelect = subSetInfo.MultiSelect
                    subsetProductivo.ReadOnly = subSetInfo.ReadOnly
                    ' For a Documental source, a book copied by the books block of this commit can
                    ' be found here by name.
                    subsetProductivo.SourceId = subSetObj.GetSourceId_BySourceTypeSourceName(subSetInfo.SourceType, relatedObjectName)
                    subsetProductivo.SourceType = subSetInfo.SourceType
                    subsetProductivo.Title = subSetInfo.Title
                    Dim nwId As Integer = subSetObj.Save(subsetProductivo)
                Next
            End If
            ' Integrators: each integrator is read from the library by Clave, together with its
            ' linked subsets and tabs. It is saved in the current database under the same Clave,
            ' and the links are then rebuilt against the saved integrator's id.
            If TempGridCheckMarksSelectionIntergrador.SelectedCount > 0 Then
                LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                Dim intez As New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL

                For j As Integer = 0 To TempGridCheckMarksSelectionIntergrador.SelectedCount - 1
                    ' num_Doc gives the library id used to read the links. Clave is the key that
                    ' matches the integrator in both databases.
                    Dim intId As Integer = CType((CType(TempGridCheckMarksSelectionIntergrador.GetSelectedRow(j), DataRowView)("num_Doc").ToString().Trim()), Integer)
                    Dim intClave As String = CType((CType(TempGridCheckMarksSelectionIntergrador.GetSelectedRow(j), DataRowView)("Clave").ToString().Trim()), String)
                    SetWaitDescription("Obteniendo INTEGRADOR..." & intId)
                    LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                    Dim objInt As MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo = intez.GetEntityObject(intClave)
                    Dim libroId As Integer = objInt.BookId
                    Dim cls_book As New MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                    Dim bookBiblioteca As String = cls_book.GetBookName(libroId)


                    'Subconjuntos y pestañas
                    Dim [sub] As New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubConjuntosIntegradorBAL
                    ' The subset links and tabs are read while the library connection is still
                    ' active, before the switch below.
                    Dim dt As DataTable = [sub].getSimpleTableByIdConfig(intId)
                    Dim pest As New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorPestanasBAL
                    Dim dtR As DataTable = pest.GetSimpleReportByIdConfig(intId)

                    LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringActual
                    Dim BOint As New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL
                    ' The Clave lookup in the current database yields the target record. When no
                    ' positive Id comes back, a blank one is used.
                    Dim objIntLocal As MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo = BOint.GetEntityObject(intClave)
                    If (objIntLocal Is Nothing OrElse Not objIntLocal.Id > 0) Then
                        objIntLocal = New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo
                    End If

                    With objIntLocal
                        Dim cls_book2 As New MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                        ' BookId is resolved by the library book's name in the current database.
                        .BookId = cls_book2.GetId(bookBiblioteca)
                        .Clave = intClave
                        .Descripcion = objInt.Descripcion
                        .Nombre = objInt.Nombre
                        .ScheduleId = objInt.ScheduleId
                        .UsarAgenda = objInt.UsarAgenda
                        .ShowEmailButton = objInt.ShowEmailButton
                    End With

                    Dim id As Integer = BOint.Save(objIntLocal)
                    ' The integrator id used for the links is read from objIntLocal after Save and
                    ' replaces the value Save returned.
                    id = objIntLocal.Id


                    SetWaitDescription("Obteniendo INTEGRADOR..." & intClave)
                    If (dt IsNot Nothing AndAlso dt.Rows.Count > 0) Then
                        For Each dtR1 As DataRow In dt.Rows
                            ' SubconjuntoId is a library subset id. It is turned into a code in
                            ' the library and back into an id in the current database. The subsets
                            ' block above runs first, so a subset selected in the same commit is
                            ' already there under that code.
                            Dim subc As Integer = dtR1("SubconjuntoId")

                            LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                            Dim cls_book3 As New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet
                            Dim subItem As MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo = Nothing
                            subItem = cls_book3.GetSubSetConfiguration(subc)

                            LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringActual
                            Dim sunb As New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubConjuntosIntegradorBAL
                            Dim ncnj As New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubConjuntosIntegradorInfo
                            Dim cls_book4 As New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet
                            Dim subItem4 As MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo = Nothing
                            subItem4 = cls_book4.GetSubSetConfiguration(subItem.Code)
                            ncnj.Id = 0
                            ' The relation id is looked up in the current database by the
                            ' integrator id and subset id pair rather than carried over.
                            ncnj.Id = sunb.GetIdRelacion_IntegradorIdSubConjuntoId(id, subItem4.Id)
                            ncnj.IntegradorId = id
                            ncnj.SubconjuntoId = subItem4.Id
                            ncnj.SubconjuntoName = subItem4.Title
                            sunb.Save(ncnj)
                        Next
                    End If
                    If (dtR IsNot Nothing AndAlso dtR.Rows.Count > 0) Then
                        For Each dtR1 As DataRow In dtR.Rows
                            ' NUM_DOC is the library tab id. The tab's book is turned into a name
                            ' in the library and back into an id in the current database.
                            Dim reporte As Integer = dtR1("NUM_DOC")

                            LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                            Dim midt As New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorPestanasBAL
                            Dim midto As New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorPestanasInfo
                            midto = midt.GetEntityObject(reporte)
                            Dim libro As Integer = midto.BookId

                            Dim cls_book2 As New MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                            Dim bookBiblioteca3 As String = cls_book2.GetBookName(libro)

                            LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringActual
                            Dim midto2 As New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorPestanasBAL
                            Dim midto3 As New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorPestanasInfo
                            midto3.Id = 0
                            ' The tab is matched in the current database by integrator id and
                            ' PageName.
                            midto3.Id = midto2.GetTabId_ByIntregadorIdAndTabName(id, midto.PageName)
                            midto3.IdConfiguracion = id
                            Dim cls_book5 As New MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                            ' BookId is resolved by book name in the current database, in the same
                            ' way as the integrator's own BookId.
                            midto3.BookId = cls_book5.GetId(bookBiblioteca3)
                            midto3.OrderIndex = midto.OrderIndex
                            midto3.PageDescription = midto.PageDescription
                            midto3.PageName = midto.PageName
                            midto3.RelationFieldName = midto.RelationFieldName
                            midto3.RelationType = midto.RelationType
                            midto2.Save(midto3)
                        Next
                    End If
                Next
            End If

            LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringActual

        Catch ex As Exception
            ' The exception is shown with the handler name and is not rethrown. The remaining
            ' selections are skipped.
            MessageBox.Show(String.Format("IntegradoresWizardPage_PageCommit: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            ' bEnableEvents is reset here so the handler runs again on the next commit, even after
            ' an error.
            bEnableEvents = True
            Me.Cursor = Cursors.Default

            'Cierra Message de Procesando
            If SplashScreenManager1.IsSplashFormVisible Then
                SplashScreenManager1.CloseWaitForm()
            End If
            ' Restoring the global here leaves CONFIG.SystemConnectionString pointing at the
            ' current database after the commit, whether the copy succeeded or failed.
            LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString = ConnectionStringActual
        End Try
    End Sub

    ''' <summary>
    ''' Updates the wait form's description only when it is visible. Progress calls do nothing when
    ''' no wait form is showing, for example in an MDI child where none was opened.
    ''' </summary>
    Private Sub SetWaitDescription(ByVal texto As String)
        If SplashScreenManager1.IsSplashFormVisible Then
            SplashScreenManager1.SetWaitFormDescription(texto)
        End If
    End Sub


#End Region

End Class
#End Region
End Namespace
