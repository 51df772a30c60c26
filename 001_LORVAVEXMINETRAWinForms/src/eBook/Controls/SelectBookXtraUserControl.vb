' Lists books from CLS_Book in a grid and exposes the focused row's id, name, description and
' template id. Load runs once per start flag. It fills the type combo, binds the fetched table as
' ShowingDatatable and keeps a copy in OriginalDatatable. DeleteShowingBook removes rows from the
' shown table, and ReactivateBook restores them from that copy, so it depends on Load having run.
' ReLoad rearms the flag and reruns Load, and a double-click raises SelectBookDoubleClick only for
' a positive id.
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data


Namespace eBook.Controls
Public Class SelectBookXtraUserControl
#Region "* DECLARACIONES *"

    ''' <summary>
    ''' Guards Load against reentry; it is cleared while loading and set back in Finally.
    ''' </summary>
    Private bEnableEvents As Boolean = True

    ''' <summary>
    ''' Load does its work only while this is True, and ReLoad sets it again.
    ''' </summary>
    Private bStart As Boolean = True

    ''' <summary>
    ''' Bound to the grid. Deleting or importing rows here changes what is shown, while
    ''' OriginalDatatable keeps the snapshot taken at load.
    ''' </summary>
    Private ShowingDatatable As DataTable


    Public Event SelectBookDoubleClick(ByVal sender As Object, ByVal e As EventArgs)



#End Region

#Region " PROPIEDADES PUBLICAS"

    ''' <summary>
    ''' ReactivateBook takes rows to restore from this table.
    ''' </summary>
    Public Property OriginalDatatable As DataTable

    ''' <summary>
    ''' When empty, Load calls GetSimpleHelpTable without arguments; otherwise it passes this
    ''' string.
    ''' </summary>
    Public Property ConnectionString As String

    ''' <summary>
    ''' Obtiene los datos del libro seleccionado en el grid
    ''' </summary>
    ''' <value>Numerico</value>
    ''' <returns>Numeber</returns>


    Public ReadOnly Property SelectedBookId As Integer
        Get
            ' Returning Nothing from an Integer property yields 0. Callers get 0 when no row is
            ' focused or the id cell is DBNull, and the double-click handler tests for a positive
            ' id.
            If BooksGridView.GetFocusedRow IsNot Nothing AndAlso Not IsDBNull(BooksGridView.GetFocusedRowCellValue(IdGridColumn)) Then
                Return CInt(BooksGridView.GetFocusedRowCellValue(IdGridColumn))
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public ReadOnly Property SelectedBookName As String
        Get
            If BooksGridView.GetFocusedRow IsNot Nothing Then
                ' DBNull.ToString gives an empty string, so a null name comes back as "".
                Return BooksGridView.GetFocusedRowCellValue(NameGridColumn).ToString.Trim
            Else
                Return ""
            End If
        End Get
    End Property

    Public ReadOnly Property SelectedBookDescription As String
        Get
            If BooksGridView.GetFocusedRow IsNot Nothing Then
                Return BooksGridView.GetFocusedRowCellValue(DescriptionGridColumn).ToString.Trim
            Else
                Return ""
            End If
        End Get
    End Property


    Public ReadOnly Property SelectedBookTemplateId As Integer
        Get
            ' As with SelectedBookId, this yields 0 when nothing is focused or the cell is DBNull.
            If BooksGridView.GetFocusedRow IsNot Nothing AndAlso Not IsDBNull(BooksGridView.GetFocusedRowCellValue(TemplateIdGridColumn)) Then
                Return CInt(BooksGridView.GetFocusedRowCellValue(TemplateIdGridColumn))
            Else
                Return Nothing
            End If
        End Get
    End Property

#End Region

#Region "FUNCIONES Y PROCEDIMIENTOS"

    Private Sub SelectBookXtraUserControl_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If bStart Then
            bStart = False
            Me.Cursor = Cursors.WaitCursor
            If bEnableEvents Then
                bEnableEvents = False

                Try
                    ' Nothing loads without a global config that has a system connection string,
                    ' even when ConnectionString is set on the control.
                    If LORVAVEX.EVRERA.[GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString) Then

                        ' Clearing first stops reruns through ReLoad from duplicating items. The
                        ' third argument is each item's image index.
                        Me.BookTypesRepositoryItemImageComboBox.Items.Clear()
                        Me.BookTypesRepositoryItemImageComboBox.Items.Add(New ImageComboBoxItem("01_BooksDeUsuario", "01_BooksDeUsuario", 3))
                        Me.BookTypesRepositoryItemImageComboBox.Items.Add(New ImageComboBoxItem("02_BooksImp. Excel", "02_BooksImp. Excel", 1))
                        Me.BookTypesRepositoryItemImageComboBox.Items.Add(New ImageComboBoxItem("03_BooksDeLosModulos", "03_BooksDeLosModulos", 2))
                        Me.BookTypesRepositoryItemImageComboBox.Items.Add(New ImageComboBoxItem("04_BooksMensuales", "04_BooksMensuales", 8))
                        Me.BookTypesRepositoryItemImageComboBox.Items.Add(New ImageComboBoxItem("05_BooksVirtuales", "05_BooksVirtuales", 0))
                        Me.BookTypesRepositoryItemImageComboBox.Items.Add(New ImageComboBoxItem("06_Workspace", "06_Workspace", 4))
                        Me.BookTypesRepositoryItemImageComboBox.Items.Add(New ImageComboBoxItem("07_BooksInternos", "07_BooksInternos", 6))
                        Me.BookTypesRepositoryItemImageComboBox.Items.Add(New ImageComboBoxItem("08_BooksExternos", "08_BooksExternos", 9))

                        Dim BooksBC As New CLS_Book
                        If String.IsNullOrEmpty(Me.ConnectionString) Then
                            ShowingDatatable = BooksBC.GetSimpleHelpTable()
                        Else
                            ShowingDatatable = BooksBC.GetSimpleHelpTable(Me.ConnectionString)
                        End If
                        Me.BooksGridControl.DataSource = ShowingDatatable
                        Me.BooksGridControl.RefreshDataSource()
                        Me.BooksGridView.BestFitColumns()
                        ' Copy takes schema and data, so later deletes on ShowingDatatable leave
                        ' this snapshot untouched.
                        Me.OriginalDatatable = ShowingDatatable.Copy

                    End If
                Catch ex As Exception
                    ' Errors are shown, not rethrown. Finally still restores the cursor and
                    ' re-enables events.
                    MessageBox.Show(ex.Message)
                Finally
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try

            End If
        End If

    End Sub

    Private Sub BooksGridControl_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles BooksGridControl.DoubleClick
        If Me.SelectedBookId > 0 Then
            RaiseEvent SelectBookDoubleClick(sender, e)
        End If
    End Sub

    Public Sub DeleteShowingBook(ByVal BookId As Integer)
        ' Saves the focused row's visible index before the table changes, so focus can be restored
        ' by position.
        Dim iRowHandle As Integer = BooksGridView.GetVisibleIndex(BooksGridView.GetRowHandle(BooksGridView.GetFocusedDataSourceRowIndex()))
        ' Only current rows are searched, so a row already deleted is not matched again. Only the
        ' first match is deleted.
        Dim Rows() As DataRow = ShowingDatatable.Select(String.Format("{0} = {1}", IdGridColumn.FieldName, BookId), "", DataViewRowState.CurrentRows)
        If Rows IsNot Nothing AndAlso Rows.Length > 0 Then
            Rows(0).Delete()
            BooksGridControl.RefreshDataSource()
        End If
        ' Moving first and then by the saved index restores focus by position. With a saved index
        ' of 3, focus lands on the fourth visible row, which is the following row if the focused
        ' one was deleted.
        BooksGridView.MoveFirst()
        BooksGridView.MoveBy(iRowHandle)
    End Sub

    Public Sub ReactivateBook(ByVal BookId As Integer)
        Dim iRowHandle As Integer = BooksGridView.GetVisibleIndex(BooksGridView.GetRowHandle(BooksGridView.GetFocusedDataSourceRowIndex()))
        Dim Rows() As DataRow = OriginalDatatable.Select(String.Format("{0} = {1}", IdGridColumn.FieldName, BookId), "", DataViewRowState.CurrentRows)
        Dim Rows2() As DataRow = ShowingDatatable.Select(String.Format("{0} = {1}", IdGridColumn.FieldName, BookId), "", DataViewRowState.CurrentRows)

        ' A row is imported only if the snapshot has it and the shown table does not, so repeated
        ' calls add no duplicates.
        If Rows IsNot Nothing AndAlso Rows.Length > 0 AndAlso (Rows2 Is Nothing OrElse Not Rows2.Length > 0) Then
            ShowingDatatable.ImportRow(Rows(0))
            BooksGridControl.RefreshDataSource()
        End If
        BooksGridView.MoveFirst()
        BooksGridView.MoveBy(iRowHandle)
    End Sub

    Public Function ApplyFilterByType(ByVal BookType As String) As Boolean
        ' Replaces any filter on the type column with an equality match on the given text. The
        ' result is always True.
        BookTypeGridColumn.FilterInfo = New ColumnFilterInfo(String.Format("[{0}] = '{1}'", BookTypeGridColumn.FieldName, BookType))
        Return True
    End Function

    Public Sub ReLoad()
        ' Resetting bStart is needed, since Load otherwise returns without doing anything.
        bStart = True
        SelectBookXtraUserControl_Load(Nothing, Nothing)
    End Sub

#End Region


End Class
End Namespace
