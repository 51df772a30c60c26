' Lists a book's header rows in a read-only grid and edits them through an embedded header editor
' panel. Setting BookId loads the book, its template and the dataset. It then builds the grid
' columns from the template fields sorted by tab index and gives the same book, dataset and fields
' to the editor. Add appends a blank row to the grid's table and opens the editor, Accept
' validates it and binds the editor to the focused row, and Cancel discards the edit. The bNewRow
' flag links Add to the Cancel or Accept that follows it.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK

Public Class TabularBookXtraUserControl

    Public Event Lorvavex_AddNewRow(ByVal Sender As Object, ByVal e As EventArgs)

    Public Event Lorvavex_NewRowCommited(ByVal Sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Set by Add and cleared by a valid Accept or by Cancel. While it is true, Cancel deletes the
    ''' focused row as well as dropping the editor's changes.
    ''' </summary>
    Private bNewRow As Boolean = False
    ''' <summary>
    ''' Read only when GetBookDataset builds a new dataset, so it must be assigned before BookId to
    ''' have any effect.
    ''' </summary>
    Public Property PredefinedFilter As String

    Private m_Book As CoreFoundation.eBook.EntityObjects.CLS_BookInfo
    Private m_BookId As Integer
    Private m_BookDataset As CoreFoundation.eBook.BusinessLayer.CLS_BookDataset
    Private m_HeaderFields As BusinessLayer.CLS_Template_Field_Collection
    Private m_TemplateId As Integer

    Public Property Book() As CoreFoundation.eBook.EntityObjects.CLS_BookInfo
        Set(value As CoreFoundation.eBook.EntityObjects.CLS_BookInfo)
            m_Book = value
        End Set
        Get
            Return m_Book
        End Get
    End Property

    ''' <summary>
    ''' Assigning this runs the whole load in GetBookDataset, so TemplateId, PredefinedFilter and
    ''' any BookDataset meant to override the defaults must be set first.
    ''' </summary>
    Public Property BookId() As Integer
        Set(value As Integer)
            m_BookId = value
            Call Me.GetBookDataset()
        End Set
        Get
            ' Once a book has loaded, its Id wins over the stored value.
            If Not Book Is Nothing Then
                Return Book.Id
            Else
                Return m_BookId
            End If
        End Get
    End Property

    Public Property BookDataset() As CoreFoundation.eBook.BusinessLayer.CLS_BookDataset
        Set(value As CoreFoundation.eBook.BusinessLayer.CLS_BookDataset)
            m_BookDataset = value
        End Set
        Get
            Return m_BookDataset
        End Get
    End Property

    Public Property HeaderFields() As BusinessLayer.CLS_Template_Field_Collection
        Set(value As BusinessLayer.CLS_Template_Field_Collection)
            m_HeaderFields = value
        End Set
        Get
            Return m_HeaderFields
        End Get
    End Property

    Public Property TemplateId() As Integer
        Set(value As Integer)
            m_TemplateId = value
        End Set
        Get
            Return m_TemplateId
        End Get
    End Property

#Region " Insert/Update Event "


    Private Sub tsbAdd_Click(sender As Object, e As EventArgs) Handles tsbAdd.Click
        Try
            ' DataSource is still empty when no book has loaded or when the dataset gave no header
            ' table.
            If Not BookGridControl.DataSource Is Nothing Then
                Call BookHeaderXtraUserControl1.objDocumentUI.ClearControls()
                Dim iTable As DataTable
                ' This is the dataset's HeaderTable, which GetBookDataset assigned as the grid's
                ' data source.
                iTable = BookGridControl.DataSource
                Dim AddedRow As DataRow = iTable.NewRow
                iTable.Rows.Add(AddedRow)
                ' Focusing the new row is what later lets Cancel delete it and Accept bind the
                ' header to it. The row is found by reference because a sorted grid does not
                ' show it last.
                For RowHandle As Integer = 0 To BookGridView.DataRowCount - 1
                    If BookGridView.GetDataRow(RowHandle) Is AddedRow Then BookGridView.FocusedRowHandle = RowHandle
                Next
                ' Set only after the new row has focus, because Cancel deletes whichever row is
                ' focused at that moment.
                bNewRow = True
                Call Me.EnableHeaderView()
                BookHeaderXtraUserControl1.objDocumentUI.InitializeEnvironmentVariables()
                RaiseEvent Lorvavex_AddNewRow(sender, e)
            Else
                MessageBox.Show("Existe un problema con la estructura de este book por lo cual no podrá editarlo.")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbAdd_Click: {0}", ex.Message))
        End Try
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        Try
            Call BookHeaderXtraUserControl1.CancelEdit()
            ' For a row opened with Edit the flag is false, so Cancel leaves the row in place and
            ' only the editor's CancelEdit applies.
            If bNewRow Then
                If Not BookGridView.DataSource Is Nothing Then
                    If BookGridView.DataRowCount > 0 Then
                        BookGridView.DeleteRow(BookGridView.FocusedRowHandle)
                    End If
                End If
            End If
            bNewRow = False
            Call Me.DisableHeaderView()
            ' Listeners get the same event on Cancel as on Accept, so they cannot tell the two
            ' outcomes apart from the event.
            RaiseEvent Lorvavex_NewRowCommited(sender, e)
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbCancel_Click: {0}", ex.Message))
        End Try
    End Sub

    Private Sub tsbAccept_Click(sender As Object, e As EventArgs) Handles tsbAccept.Click
        Try
            If Not BookGridControl.DataSource Is Nothing Then
                HeaderViewPanelControl.Focus()
                HeaderEditorToolStrip.Focus()
                Call BookHeaderXtraUserControl1.CalculateFields()
                ' If validation fails, the panel stays open and bNewRow stays true, so a later
                ' Cancel still removes the added row. The event below is raised either way.
                If BookHeaderXtraUserControl1.DataIsValid() Then
                    Call BookHeaderXtraUserControl1.EndEdit()
                    ' The focused row is the one Add created or the one chosen before Edit, which
                    ' is why both paths rely on focus not moving while the panel is open.
                    BookHeaderXtraUserControl1.objDocumentUI.bindingHeader(BookGridView.GetFocusedDataRow)
                    bNewRow = False
                    Call Me.DisableHeaderView()
                End If
                RaiseEvent Lorvavex_NewRowCommited(sender, e)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ServiceIsProcesed: {0}", ex.Message))
        End Try
    End Sub

    Private Sub tsbEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click
        Try
            If Not BookGridControl.DataSource Is Nothing Then
                If BookGridView.DataRowCount > 0 Then
                    Call Me.EnableHeaderView()

                    ' Edit leaves bNewRow untouched, so cancelling this edit never deletes the
                    ' row.
                    BookHeaderXtraUserControl1.objDocumentUI.SetDocumentNumber(BookGridView.GetFocusedDataRow)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbEdit_Click: {0}", ex.Message))
        End Try
    End Sub

#End Region

    Private Sub BookGridControl_DoubleClick(sender As Object, e As EventArgs) Handles BookGridControl.DoubleClick
        ' Double-clicking goes through the Edit button's handler, so both paths share its guards.
        Call tsbEdit.PerformClick()
    End Sub
    

#Region " Delete/Cancel Event "

    Private Sub tsbDelete_Click(sender As Object, e As EventArgs) Handles tsbDelete.Click
        Try
            If BookGridView.DataSource IsNot Nothing Then
                If BookGridView.DataRowCount > 0 Then
                    If MessageBox.Show("¿Confirma que desea eliminar el registro actual?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        ' Only the in-memory row is removed here. The dataset's own Update,
                        ' reached through this control's Update, is a separate step.
                        BookGridView.DeleteRow(BookGridView.FocusedRowHandle)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbDelete_Click: {0}", ex.Message))
        End Try
    End Sub


#End Region

#Region " Private Methods"


    Private Sub GetBookDataset()
        Try
            ' An id of zero or less does nothing and leaves whatever was loaded before.
            If m_BookId > 0 Then
                Book = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(m_BookId)
                ' A TemplateId assigned before BookId takes precedence over the book's own
                ' template.
                If Not TemplateId > 0 Then
                    TemplateId = Book.TemplateId
                End If
                ' A dataset that is already present is reused as is, and PredefinedFilter only
                ' shapes a dataset built here.
                If BookDataset Is Nothing Then
                    If Not String.IsNullOrEmpty(PredefinedFilter) Then
                        BookDataset = New BusinessLayer.CLS_BookDataset(BookId, PredefinedFilter)
                    Else
                        BookDataset = New BusinessLayer.CLS_BookDataset(BookId)
                    End If
                End If
                If Not BookDataset.HeaderTable Is Nothing Then
                    ' The columns come only from the template fields, so table columns without a
                    ' field are not shown.
                    BookGridView.OptionsBehavior.AutoPopulateColumns = False
                    BookGridControl.DataSource = BookDataset.HeaderTable
                    HeaderFields = BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex(BusinessLayer.CLS_Template_Field_Collection.getTemplateFields(TemplateId))
                    BookGridView.Columns.Clear()
                    ' Indexes count only non-null fields. For example, with fields A, Nothing and
                    ' C, A gets index 1 and C gets index 2.
                    Dim Index = 1
                    For Each fld As BusinessLayer.CLS_Template_Fields In HeaderFields
                        If Not fld Is Nothing Then
                            Dim gCol As New DevExpress.XtraGrid.Columns.GridColumn()
                            gCol.Caption = fld.Description
                            gCol.FieldName = fld.FieldName
                            gCol.OptionsColumn.ReadOnly = True
                            gCol.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                            gCol.VisibleIndex = Index
                            gCol.Width = fld.Width
                            ' Hidden fields are still added and given an index, so their values
                            ' stay reachable through the view.
                            gCol.Visible = Not fld.Hide
                            gCol.OptionsColumn.AllowEdit = False
                            gCol.OptionsColumn.AllowFocus = False
                            gCol.OptionsColumn.ReadOnly = True
                            BookGridView.Columns.Add(gCol)
                            Index = Index + 1
                        End If
                    Next
                    ' The editor gets the same dataset and field list, so rows it binds to are the
                    ' same rows the grid shows.
                    BookHeaderXtraUserControl1.Book = Book
                    BookHeaderXtraUserControl1.BookDataset = BookDataset
                    BookHeaderXtraUserControl1.Fields = HeaderFields
                    BookHeaderXtraUserControl1.LoadControls()
                Else
                    MessageBox.Show(
                        "No es posible obtener el esquema de la tabla de este book por lo cual no será posible editarlo. " &
                        "Revise este problema con su administrador de sistemas.")
                End If
                ' This runs even when the header table is missing, so the editor always starts
                ' hidden after a load.
                Call Me.DisableHeaderView()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GetBookDataset: {0}", ex.Message))
        End Try
    End Sub

    Private Sub EnableHeaderView()
        HeaderViewPanelControl.Enabled = True
        HeaderViewPanelControl.Visible = True
        DetailViewPanelControl.Enabled = False
        ' With a detail panel 500 high, the header panel becomes 350 high. At 300 or less its
        ' height is left as it was.
        If DetailViewPanelControl.Height > 300 Then
            HeaderViewPanelControl.Height = DetailViewPanelControl.Size.Height - 150
        End If
    End Sub

    Private Sub DisableHeaderView()
        HeaderViewPanelControl.Enabled = False
        HeaderViewPanelControl.Visible = False
        DetailViewPanelControl.Enabled = True
    End Sub

#End Region

    ''' <summary>
    ''' Errors are shown in a message box and not rethrown, so a caller cannot tell a failed save
    ''' from a successful one.
    ''' </summary>
    Public Sub Update()
        Try
            If Not BookDataset Is Nothing Then BookDataset.Update()
        Catch ex As Exception
            MessageBox.Show(String.Format("Save: {0}", ex.Message))
        End Try
    End Sub

End Class
