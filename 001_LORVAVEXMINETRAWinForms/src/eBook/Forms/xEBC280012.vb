' Lets the user browse books in a grouped grid hosted by SelectBookXtraUserControl1, filter them
' by type, search, export or print the list, and open the chosen book in an editor dialog. On the
' first load it adds a "09_Vistas" book type and appends one grid row for each view returned by
' CLS_View.GetSimpleHelpTable, so views can be picked like books. Every handler shares the
' bEnableEvents flag as a re-entry guard: it is cleared on entry, and the Finally block restores
' it with the status message and cursor, even when an error is shown. Accepting a row decides
' whether it is one of the appended views and opens either xEBC110014 or xEBC140015, depending on
' UseTabularView.
Namespace eBook.Forms
Public Class xEBC280012
    ''' <summary>
    ''' Help table of views, kept at form level and filled once during the first Load; its rows are
    ''' copied into the books grid's table.
    ''' </summary>
    Dim dtViews As DataTable
    Private Sub xEBC280012_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' bStart is cleared before any work, so the one-time setup runs only once even if Load
        ' fires again.
        If bStart Then
            bStart = False
            Me.Cursor = Cursors.WaitCursor
            Me.FormNameBarStaticItem.Caption = Me.Name
            'just the first time that we show the form, we can load the information:
            If bEnableEvents Then
                bEnableEvents = False
                Try
                    Me.SetProgramMessage("Cargando la información de los books...")
                    'Aquí tenemos que agregar las vistas como un tipo más de books.
                    Me.SetProgramMessage("Agregamos el tipo vista...")
                    ' The new type item has description and value "09_Vistas" and image index 10;
                    ' the rows appended below use that same value as their book type, so the
                    ' grid's type column can show it.
                    Me.SelectBookXtraUserControl1.BookTypesRepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("09_Vistas", "09_Vistas", 10))
                    Me.SetProgramMessage("Cargando la información de las vistas...")
                    Dim o As New CoreFoundation.eBook.BusinessLayer.CLS_View
                    dtViews = CoreFoundation.eBook.BusinessLayer.CLS_View.GetSimpleHelpTable()
                    ' The grid must already be bound to a DataTable when Load runs, because new
                    ' rows are created from and added to that table.
                    Dim dtBooks As DataTable = Me.SelectBookXtraUserControl1.BooksGridControl.DataSource
                    ' With no views (Nothing or zero rows) no rows are added and no refresh
                    ' happens, but the groups are still expanded below.
                    If dtViews IsNot Nothing AndAlso dtViews.Rows.Count > 0 Then
                        For Each tRow As DataRow In dtViews.Rows
                            ' Only views with a positive cve_bloq become book rows; for example a
                            ' view with cve_bloq 0 is skipped, while cve_bloq 5 becomes a row
                            ' whose Id column holds "5".
                            If tRow("cve_bloq") > 0 Then
                                Dim nRow As DataRow = dtBooks.NewRow
                                nRow("cve_doc") = tRow("cve_doc")
                                ' The trimmed view description fills both the name and the
                                ' description columns.
                                nRow(Me.SelectBookXtraUserControl1.NameGridColumn.FieldName) = tRow("desc_doc").ToString.Trim
                                nRow(Me.SelectBookXtraUserControl1.DescriptionGridColumn.FieldName) = tRow("desc_doc").ToString.Trim
                                nRow(Me.SelectBookXtraUserControl1.IdGridColumn.FieldName) = tRow("cve_bloq").ToString.Trim
                                nRow(Me.SelectBookXtraUserControl1.BookTypeGridColumn.FieldName) = "09_Vistas"
                                dtBooks.Rows.Add(nRow)
                            End If
                        Next
                        ' Rows were added straight to the bound table, so the grid control is told
                        ' to reload its data source.
                        Me.SelectBookXtraUserControl1.BooksGridControl.RefreshDataSource()
                    End If
                    Me.SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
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
    ''' Chooses the editor opened on accept: False (the default) opens xEBC110014, True opens the
    ''' tabular xEBC140015; it must be set before the user accepts a row.
    ''' </summary>
    Public Property UseTabularView As Boolean

    Private Sub ViewAllBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ViewAllBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Mostrando todos los books...")

                ' Clears every column filter, including a type filter set by one of the buttons
                ' below, and then focuses the first row so the full list is shown from the top.
                Me.SelectBookXtraUserControl1.BooksGridView.ClearColumnsFilter()
                Me.SelectBookXtraUserControl1.BooksGridView.MoveFirst()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub UserBooksBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles UserBooksBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Estableciendo el filtro por tipo de book...")
                ' Each type button filters by the value of the type combo item at a fixed index, 0
                ' here; the order of the combo items decides which book type each button shows.
                Me.SelectBookXtraUserControl1.ApplyFilterByType(Me.SelectBookXtraUserControl1.BookTypesRepositoryItemImageComboBox.Items(0).Value)
                Me.SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub ImportExcelBooksBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ImportExcelBooksBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Estableciendo el filtro por tipo de book...")
                ' Same type filter as the previous button, using the combo item at index 1.
                Me.SelectBookXtraUserControl1.ApplyFilterByType(Me.SelectBookXtraUserControl1.BookTypesRepositoryItemImageComboBox.Items(1).Value)
                Me.SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub ModuleBooksBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ModuleBooksBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Estableciendo el filtro por tipo de book...")
                ' Filters on the type at index 2 of the combo items, then expands the groups.
                Me.SelectBookXtraUserControl1.ApplyFilterByType(Me.SelectBookXtraUserControl1.BookTypesRepositoryItemImageComboBox.Items(2).Value)
                Me.SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub MonthlyBooksBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles MonthlyBooksBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Estableciendo el filtro por tipo de book...")
                ' Filters on the type at index 3; groups are expanded so the remaining rows are
                ' visible.
                Me.SelectBookXtraUserControl1.ApplyFilterByType(Me.SelectBookXtraUserControl1.BookTypesRepositoryItemImageComboBox.Items(3).Value)
                Me.SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub VirtualBooksBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles VirtualBooksBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Estableciendo el filtro por tipo de book...")
                ' Filters on the type at index 4.
                Me.SelectBookXtraUserControl1.ApplyFilterByType(Me.SelectBookXtraUserControl1.BookTypesRepositoryItemImageComboBox.Items(4).Value)
                Me.SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub WorkspacesBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles WorkspacesBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Estableciendo el filtro por tipo de book...")
                ' Filters on the type at index 5.
                Me.SelectBookXtraUserControl1.ApplyFilterByType(Me.SelectBookXtraUserControl1.BookTypesRepositoryItemImageComboBox.Items(5).Value)
                Me.SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub InternalBooksBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles InternalBooksBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Estableciendo el filtro por tipo de book...")
                ' Filters on the type at index 6.
                Me.SelectBookXtraUserControl1.ApplyFilterByType(Me.SelectBookXtraUserControl1.BookTypesRepositoryItemImageComboBox.Items(6).Value)
                Me.SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub booksExternosBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles booksExternosBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Estableciendo el filtro por tipo de book...")
                Me.SelectBookXtraUserControl1.ApplyFilterByType(Me.SelectBookXtraUserControl1.BookTypesRepositoryItemImageComboBox.Items(7).Value)
                Me.SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
            Catch ex As Exception
                ' Unlike most handlers here, the error text is prefixed with the handler name and
                ' shown with an information icon.
                MessageBox.Show(String.Format("booksExternosBarButtonItem_ItemClick: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub ViewsBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ViewsBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Estableciendo el filtro para vistas...")
                ' Filters on the type at index 8 of the combo items, the button used to list the
                ' view rows.
                Me.SelectBookXtraUserControl1.ApplyFilterByType(Me.SelectBookXtraUserControl1.BookTypesRepositoryItemImageComboBox.Items(8).Value)
                Me.SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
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
    ''' Runs both for the accept button and for a double-click on a book in the user control, so
    ''' either action opens the editor.
    ''' </summary>
    Private Sub AceptarSimpleButton_Click(sender As Object, e As EventArgs) Handles AceptarSimpleButton.Click, SelectBookXtraUserControl1.SelectBookDoubleClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Ejecutando el formulario de edición de books...")
                ' With no focused row nothing opens; the handler only resets the status message,
                ' cursor and flag.
                If Me.SelectBookXtraUserControl1.BooksGridView.GetFocusedRow IsNot Nothing Then
                    Dim BookId As Integer = Me.SelectBookXtraUserControl1.SelectedBookId
                    ' Only a positive selected book id goes on to open an editor.
                    If BookId > 0 Then
                        Dim TemplateId As Integer = Me.SelectBookXtraUserControl1.SelectedBookTemplateId
                        If BookId = 0 Then
                            Dim oView As New CoreFoundation.eBook.BusinessLayer.CLS_View(TemplateId)
                            BookId = oView.BookId
                        End If
                        Dim isView As Boolean = False
                        'En esta parte, verificamos si se está ejecutando una vista.
                        Dim tBooks As DataTable = Me.SelectBookXtraUserControl1.BooksGridView.DataSource.ToTable
                        If tBooks IsNot Nothing AndAlso tBooks.Rows.Count > 0 Then
                            ' Builds a row filter from the two ids; for BookId 12 and TemplateId
                            ' 340 it becomes "cve_bloq = 12 and cve_doc = 340 and booktype =
                            ' '09_Vistas'". Any match marks the selection as one of the view rows
                            ' added in Load, so those column names must exist in the bound table.
                            isView = IIf(tBooks.Select(String.Format("cve_bloq = {0} and cve_doc = {1} and booktype = '09_Vistas'", BookId, TemplateId)).Count > 0, True, False)
                        End If

                        If UseTabularView = False Then
                            ' The isView flag is passed only to this editor; the Using block
                            ' disposes the modal dialog once ShowDialog returns.
                            Using tfrmBookded As New xEBC110014() With {.BookId = BookId, .TemplateId = TemplateId, .isView = isView}
                                tfrmBookded.ShowDialog()
                            End Using
                        Else
                            ' The tabular editor gets the same ids, with column editing and admin
                            ' mode switched on.
                            Using tfrmBookded As New LORVAVEX.MINETRA.WinForms.eBOOK.Forms.xEBC140015() With {.Book = BookId, .Template = TemplateId, .allowEditColumns = True, .AdminMode = True}
                                tfrmBookded.ShowDialog()
                            End Using
                        End If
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

    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Opens the grid's find panel so the user can type a search over the listed books.
                Me.SelectBookXtraUserControl1.BooksGridView.ShowFindPanel()
            Catch ex As Exception
                MessageBox.Show(String.Format("SearchBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub ExportExcelBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Me.SetProgramMessage("Exportando el archivo de Excel...")
                ' Passes the whole grid control to the shared Excel helper, so the export works
                ' from the grid the user sees.
                LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Excel.ExportAndOpenExcelFile(Me.SelectBookXtraUserControl1.BooksGridControl)
            Catch ex As Exception
                MessageBox.Show(String.Format("ExportExcelBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub PrintPreviewBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Me.SetProgramMessage("Preparando la vista previa a la impresión...")
                ' Opens the grid control's print preview of the book list.
                Me.SelectBookXtraUserControl1.BooksGridControl.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(String.Format("PrintPreviewBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub CancelSimpleButton_Click(sender As Object, e As EventArgs) Handles CancelSimpleButton.Click
        ' Closes the form without opening any editor.
        Me.Close()
    End Sub
End Class
End Namespace
