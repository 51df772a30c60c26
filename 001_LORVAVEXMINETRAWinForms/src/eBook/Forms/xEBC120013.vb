' Runs a Windows Forms screen that lists books in a grouped DevExpress grid and launches child
' dialogs to create, edit, delete or inspect the focused book. The toolbar handlers share one
' pattern: check and clear bEnableEvents, show the wait cursor, open a modal dialog, then reload
' the grid from CLS_Book.GetBookSimpleReport and re-expand its groups. bEnableEvents works as a
' reentrancy guard, so a click that arrives while another handler is running is ignored. The
' one-time setup in the Activated handler must run before the grid is used, because it fills the
' book-type image combo, the data source and the project lookup.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.MINETRA.WinForms.Common.Classes

Namespace eBook.Forms
Public Class xEBC120013

    ''' <summary>
    ''' Activated fires every time the form regains focus, so the bStart flag limits this setup to
    ''' the first activation. Without it, the eight combo items would be added again on each
    ''' activation and the report would be reloaded.
    ''' </summary>
    Private Sub EC120013_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        If bStart Then

            bStart = False

            ' The guard is cleared during setup and restored in Finally, so other handlers are
            ' blocked while the grid loads, even if loading throws.
            If bEnableEvents Then
                Try
                    bEnableEvents = False
                    Cursor = Cursors.WaitCursor

                    FormNameBarStaticItem.Caption = Name

                    ' Each item takes a value, a description and an image index into the editor's
                    ' image list. The image index is what places an icon beside each book type in
                    ' the grid cell.
                    BookTypesRepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("01_Usuario", "01_Usuario", 3))
                    BookTypesRepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("02_Imp. Excel", "02_Imp. Excel", 1))
                    BookTypesRepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("03_DeLosModulos", "03_DeLosModulos", 2))
                    BookTypesRepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("04_Mensual", "04_Mensual", 8))
                    BookTypesRepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("05_Virtual", "05_Virtual", 0))
                    BookTypesRepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("06_WorkSpace", "06_Workspace", 4))
                    BookTypesRepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("07_Interno", "07_Interno", 6))
                    BookTypesRepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("08_Externo", "08_Externo", 9))

                    Dim bll As New BusinessLayer.CLS_Book
                    ' The initial load uses the same report call as every later refresh, so the
                    ' grid always shows one shape of data.
                    BookListGridControl.DataSource = bll.GetBookSimpleReport

                    ' The groups are expanded and the find panel opened only after the data source
                    ' is set, because both act on the rows already loaded.
                    BookCollectionGridView.ExpandAllGroups()
                    BookCollectionGridView.ShowFindPanel()
                    ConfigureLookUp()
                Catch ex As Exception
                    MessageBox.Show($"EC120013_Activated: {ex.Message}")
                Finally
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the project lookup only when the Minetra database connection is available. Otherwise
    ''' projectId cells show blank because NullText is empty.
    ''' </summary>
    Private Sub ConfigureLookUp()
        ' Any failure here, such as a failed connection check or project query, is swallowed.
        ' Setup in the Activated handler then goes on with an unfilled lookup rather than showing
        ' an error.
        Try
            If CoreFoundation.Corp.BusinessLayer.CLS_MinetraCorpWebService_BAL.HasConnectionDbMinetra Then
                RepositoryItemLookUpEdit1.ValueMember = "Id"
                RepositoryItemLookUpEdit1.DisplayMember = "ConfigurationName"
                RepositoryItemLookUpEdit1.DataSource = CoreFoundation.Corp.BusinessLayer.CLS_Projects_BAL.GetProjects()
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Opens the book-creation dialog. If the focused row's template matches one in the template
    ''' help table, that template is preselected.
    ''' </summary>
    Private Sub NewBookBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles NewBookBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                ' The display text, not the stored value, is used because the lookup below matches
                ' on the desc_doc description column.
                Dim Template As String = BookCollectionGridView.GetFocusedRowCellDisplayText(TemplateGridColumn)
                Dim TemplateTableDB As DataTable = BusinessLayer.CLS_Template.GetSimpleHelpTable
                Dim GetTemplate As Integer = 0

                If Not String.IsNullOrEmpty(Template) Then
                    ' Rows.Count is used as a Boolean here, so the lookup is skipped when the
                    ' table is empty.
                    If TemplateTableDB IsNot Nothing AndAlso TemplateTableDB.Rows.Count Then
                        ' Single quotes are doubled so the name is a valid DataTable filter
                        ' literal. For example, O'Brien becomes desc_doc = 'O''Brien'.
                        Dim rows As DataRow() = TemplateTableDB.Select(String.Format("desc_doc = '{0}'", Template.Replace("'", "''")))
                        ' The first column of the first match is taken as the template id. When
                        ' nothing matches, GetTemplate stays 0 and the dialog opens with no
                        ' TemplateId set.
                        If rows.Length > 0 Then GetTemplate = rows(0).Item(0)
                    End If
                End If

                Using formxEBC200020 As New EC200020
                    With formxEBC200020
                        If GetTemplate > 0 Then
                            .TemplateId = GetTemplate
                        End If
                        ' The grid is reloaded after the dialog closes whatever its result, so a
                        ' cancelled creation still costs one report query.
                        .ShowDialog()

                        'Actualizar data source
                        Dim bll As New BusinessLayer.CLS_Book
                        BookListGridControl.DataSource = bll.GetBookSimpleReport
                        BookCollectionGridView.ExpandAllGroups()

                    End With
                End Using

            Catch ex As Exception
                MessageBox.Show(String.Format("tsbAdd_Click: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try

        End If

    End Sub
    ''' <summary>
    ''' Routes the focused book to one of two editors, based on the projectId that GetBook returns.
    ''' </summary>
    Private Sub EditBookBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBookBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                ' A negative FocusedRowHandle means no data row is focused, for example a group
                ' row or an empty grid. In that case nothing opens.
                If BookCollectionGridView.DataSource IsNot Nothing AndAlso BookCollectionGridView.FocusedRowHandle >= 0 Then

                    Dim BookId As Integer = CInt(BookCollectionGridView.GetFocusedRowCellValue(IdGridColumn))
                    Dim BookBll As New BusinessLayer.CLS_Book
                    Dim infoBook = BookBll.GetBook(BookId)

                    ' A book with a nonzero projectId goes to xEBC130010 with the full book
                    ' object. The grid is then reloaded whatever the dialog returns.
                    If infoBook.projectId <> 0 Then
                        'se edita un book externo - abrir la forma xEBC130010
                        Using formxEBC130010 As New WinForms.eBOOK.xEBC130010(infoBook)
                            formxEBC130010.ShowDialog()
                            Dim bll As New BusinessLayer.CLS_Book
                            BookListGridControl.DataSource = bll.GetBookSimpleReport
                            BookCollectionGridView.ExpandAllGroups()
                        End Using
                    Else
                        ' se edita un book interno
                        Using formxEBC200020 As New EC200020(BookCollectionGridView.GetRowCellValue(BookCollectionGridView.FocusedRowHandle, "cve_bloq"))
                            With formxEBC200020
                                Dim xValue = .ShowDialog()

                                'Actualizar data source
                                If xValue = DialogResult.OK Then
                                    Dim bll As New BusinessLayer.CLS_Book
                                    BookListGridControl.DataSource = bll.GetBookSimpleReport
                                    BookCollectionGridView.ExpandAllGroups()
                                End If

                            End With
                        End Using
                    End If

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("tsbAdd_Click: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Asks for confirmation and then calls DeleteLogic with the focused row's cve_bloq key.
    ''' </summary>
    Private Sub DeleteBookBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBookBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                ' GetFocusedRow returns a non-null object only for a data row, so the prompt never
                ' appears for a group row.
                If BookCollectionGridView.DataSource IsNot Nothing AndAlso BookCollectionGridView.GetFocusedRow IsNot Nothing Then

                    ' The prompt names the book by its des_bloq description, and the key passed to
                    ' the delete call comes from the same focused row.
                    If MessageBox.Show(String.Format("¿Desea eliminar el book {0}?", BookCollectionGridView.GetRowCellValue(BookCollectionGridView.FocusedRowHandle, "des_bloq")), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                        Dim bll As New BusinessLayer.CLS_Book

                        ' The inner Try shows the delete error's bare message and ends the
                        ' handler. The outer Catch prefix is kept for failures before the delete
                        ' call.
                        Try
                            bll.DeleteLogic(BookCollectionGridView.GetRowCellValue(BookCollectionGridView.FocusedRowHandle, "cve_bloq"))
                            'Actualizar data source
                            BookListGridControl.DataSource = New BusinessLayer.CLS_Book().GetBookSimpleReport
                            BookCollectionGridView.ExpandAllGroups()
                            MessageBox.Show("Book eliminado correctamente", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("tsbDelete_Click: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    Private Sub BookListGridControl_DoubleClick(sender As Object, e As EventArgs) Handles BookListGridControl.DoubleClick
        ' A double-click reuses the edit handler with made-up event arguments. The bEnableEvents
        ' guard inside that handler still applies.
        If BookCollectionGridView.GetFocusedRowCellValue(IdGridColumn) > 0 Then
            EditBookBarButtonItem_ItemClick(sender, New DevExpress.XtraBars.ItemClickEventArgs(EditBookBarButtonItem, Nothing))
        End If
    End Sub
    ''' <summary>
    ''' Opens the special-events dialog for the focused book's cve_bloq and reloads the grid only
    ''' when it returns OK.
    ''' </summary>
    Private Sub EventsBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EventsBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                If BookCollectionGridView.DataSource IsNot Nothing AndAlso BookCollectionGridView.FocusedRowHandle >= 0 Then

                    Using formEvents As New BookSpecialEventsForm2
                        With formEvents

                            formEvents.BookId = CInt(BookCollectionGridView.GetRowCellValue(BookCollectionGridView.FocusedRowHandle, "cve_bloq"))

                            If .ShowDialog() = DialogResult.OK Then
                                'Actualizar data source
                                Dim bll As New BusinessLayer.CLS_Book
                                BookListGridControl.DataSource = bll.GetBookSimpleReport
                                BookCollectionGridView.ExpandAllGroups()
                            End If

                        End With
                    End Using
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("EventsBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If

    End Sub
    ''' <summary>
    ''' The guard is cleared before the Try here, yet the Finally still restores it, so the order
    ''' has no effect on blocking. The wait cursor is never set, but it is reset anyway.
    ''' </summary>
    Private Sub DocumentsBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DocumentsBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try

                ' An Id of 0 or less means the row is not a saved book, so no dialog opens.
                If BookCollectionGridView.GetFocusedRowCellValue(IdGridColumn) > 0 Then
                    SetProgramMessage("Abriendo la captura de documentos...")
                    Dim BookId As Integer = BookCollectionGridView.GetFocusedRowCellValue(IdGridColumn)
                    Dim BookBll As New BusinessLayer.CLS_Book
                    Dim infoBook = BookBll.GetBook(BookId)
                    ' A missing book is turned into an exception, so its message reaches the user
                    ' through the Catch below.
                    If (infoBook Is Nothing) Then Throw New Exception("No encontré la información del book solicitado.")

                    Using formxEBC110014 As New xEBC110014
                        With formxEBC110014
                            .BookId = infoBook.Id
                            ' Passing Me makes this form the dialog owner, so the dialog stays in
                            ' front of this screen.
                            .ShowDialog(Me)
                        End With
                    End Using

                End If
            Catch ex As Exception
                MessageBox.Show("DocumentsBarButtonItem_ItemClick: " & ex.Message)
            Finally
                SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Opens the table-capture dialog for the focused book with column editing enabled and search
    ''' mode off. The grid is not reloaded afterwards.
    ''' </summary>
    Private Sub TablesBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles TablesBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try

                If BookCollectionGridView.GetFocusedRowCellValue(IdGridColumn) > 0 Then
                    SetProgramMessage("Abriendo la captura de tablas...")
                    Dim BookId As Integer = BookCollectionGridView.GetFocusedRowCellValue(IdGridColumn)
                    Dim BookBll As New BusinessLayer.CLS_Book
                    Dim infoBook = BookBll.GetBook(BookId)
                    If (infoBook Is Nothing) Then Throw New Exception("No encontré la información del book solicitado.")

                    Using FormxEBC140015 As New WinForms.eBOOK.Forms.xEBC140015
                        With FormxEBC140015
                            .Book = infoBook.Id
                            .allowEditColumns = True 'Podrá modificar las columnas de las tablas
                            .Busqueda = False
                            .ShowDialog()
                        End With
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show("TablesBarButtonItem_ItemClick: " & ex.Message)
            Finally
                SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Opens the template editor for the template linked to the focused book.
    ''' </summary>
    Private Sub TemplateBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles TemplateBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try

                ' CBool treats any nonzero Id as true, so only an Id of 0 skips the dialog here.
                If CBool(BookCollectionGridView.GetFocusedRowCellValue(IdGridColumn)) Then
                    SetProgramMessage("Abriendo la pantalla de plantillas...")
                    Dim BookId As Integer = BookCollectionGridView.GetFocusedRowCellValue(IdGridColumn)
                    Dim BookBll As New BusinessLayer.CLS_Book
                    Dim infoBook = BookBll.GetBook(BookId)
                    If (infoBook Is Nothing) Then Throw New Exception("No encontré la información del book solicitado.")

                    Dim TemplateId As Integer = infoBook.TemplateId
                    ' A book without a positive TemplateId raises an error, which is shown by the
                    ' bare-message Catch below.
                    If (TemplateId <= 0) Then Throw New Exception("No recibí el id de la plantilla que desea editar.")

                    Using FormxEBC100013 As New xEBC100013(TemplateId)
                        With FormxEBC100013
                            .bookId = BookId
                            .ShowDialog()
                        End With
                    End Using

                End If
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
    ''' The search, preview and export handlers act only on the grid's current contents and skip the
    ''' bEnableEvents guard.
    ''' </summary>
    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        BookCollectionGridView.ShowFindPanel()
    End Sub
    Private Sub PreviewBarButtonIte_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewBarButtonIte.ItemClick
        BookCollectionGridView.ShowPrintPreview()
    End Sub
    Private Sub Export2ExcelBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Export2ExcelBarButtonItem.ItemClick
        ' The whole grid control is passed, so the export follows its current grouping and view.
        WinForms.Common.Classes.CLS_Excel.ExportAndOpenExcelFile(BookListGridControl)
    End Sub
    ''' <summary>
    ''' Opens the external-book dialog with no book preselected, then reloads the grid whatever the
    ''' result.
    ''' </summary>
    Private Sub ExternalBooksBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExternalBooksBarButtonItem.ItemClick


        If bEnableEvents Then
            bEnableEvents = False
            Try

                Using form As New WinForms.eBOOK.xEBC130010()
                    form.ShowDialog()
                    'Actualizar data source
                    Dim bll As New BusinessLayer.CLS_Book
                    BookListGridControl.DataSource = bll.GetBookSimpleReport
                    BookCollectionGridView.ExpandAllGroups()
                End Using
            Catch ex As Exception
                ' Errors here use an Information icon rather than an error icon, but the message
                ' text still carries the handler-name prefix.
                MessageBox.Show(String.Format("ExternalBooksBarButtonItem_ItemClick: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
End Class
End Namespace
