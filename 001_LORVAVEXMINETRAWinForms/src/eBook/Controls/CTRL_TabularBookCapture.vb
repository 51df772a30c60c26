' A user control that lists a book's header rows in a read-only grid and switches to an embedded
' capture form (CtrL_BookCaptureDoc) to add or edit one header row together with its detail rows.
' LoadData must run first: it loads the book and its dataset, builds the grid columns from
' template fields, and passes the same dataset to the capture form. Agregar and Editar open the
' capture view. Aceptar validates the entry, binds it to the focused row and copies detail changes
' back through SetDetailsChanges, while Cancelar closes the view and drops a row that Agregar
' added. The handlers share bEnableEvents as a reentrancy guard, and IsNew and SelectedRowGuid
' describe the open capture until HideBookCapture resets them.
Imports System.ComponentModel
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook

Namespace eBOOK.Controls
Public Class CTRL_TabularBookCapture
    ''' <summary>
    ''' Each button handler runs only while this is True, sets it False for its duration and
    ''' restores it in Finally, so a click that arrives while a handler is still running is ignored.
    ''' </summary>
    Private bEnableEvents As Boolean = True
    ''' <summary>
    ''' True only between Agregar and the closing of the capture view; Cancelar uses it to decide
    ''' whether the focused row must be deleted.
    ''' </summary>
    Dim IsNew As Boolean
    Dim BookInfo As CLS_BookInfo
    Public HeaderFields As CLS_Template_Field_Collection
    Public DetailsFields As CLS_Template_Field_Collection
    ''' <summary>
    ''' row_guid of the header row being captured. SetDetailsChanges writes it into parent_row_guid
    ''' of new detail rows and uses it to find the header's existing children, so it must still be
    ''' set when SetDetailsChanges runs.
    ''' </summary>
    Dim SelectedRowGuid As String

    Public Event OnNewRow(ByVal Sender As Object, ByVal e As EventArgs)
    Public Event OnNewRowCancel(ByVal Sender As Object, ByVal e As EventArgs)
    Public Event OnEditRow(ByVal Sender As Object, ByVal e As EventArgs)
    Public Event OnEditRowCancel(ByVal Sender As Object, ByVal e As EventArgs)
    Public Event OnDeleteRow(ByVal Sender As Object, ByVal e As EventArgs)

#Region "Propiedades"

    Public Property BookId As Integer
    Public Property TemplateId As Integer

    Public Property PredefinedFilter As String
    ''' <summary>
    ''' If the caller assigns a dataset before LoadData, LoadData uses it as given; otherwise
    ''' LoadData builds one.
    ''' </summary>
    Public Property BookDataset As CLS_BookDataset

#End Region

    Private Sub AgregarSimpleButton_Click(sender As Object, e As EventArgs) Handles AgregarSimpleButton.Click
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Only LoadData sets the grid's DataSource, and only when the dataset has a header
                ' table, so a null source means the book's structure never loaded; the Catch below
                ' shows the message.
                If BookGridControl.DataSource Is Nothing Then Throw New Exception("Existe un problema con la estructura de este book por lo cual no podrá editarlo.")
                CtrL_BookCaptureDoc.objDocumentUI.ClearControls()
                Dim datatable As DataTable = BookGridControl.DataSource
                Dim newrow As DataRow = datatable.NewRow
                ' This GUID is the new header's key, which SetDetailsChanges later writes into
                ' parent_row_guid of the detail rows captured for it.
                SelectedRowGuid = Guid.NewGuid().ToString
                newrow("row_guid") = SelectedRowGuid
                ' The row enters the table before the capture is accepted; if IsNew is set,
                ' Cancelar deletes it again.
                datatable.Rows.Add(newrow)
                ' Focuses the new row so that Aceptar writes into it and Cancelar deletes it
                ' through the focused or selected row. The row is found by reference because
                ' a sorted grid does not show it last.
                For RowHandle As Integer = 0 To BookGridView.DataRowCount - 1
                    If BookGridView.GetDataRow(RowHandle) Is newrow Then BookGridView.FocusedRowHandle = RowHandle
                Next
                IsNew = True
                ShowBookCapture()
                CtrL_BookCaptureDoc.objDocumentUI.InitializeEnvironmentVariables()
                Dim DetailsTable As DataTable = CtrL_BookCaptureDoc.dgvDetail.DataSource
                ' Empties the capture detail grid so details from a previously edited row do not
                ' carry over into the new one.
                If DetailsTable IsNot Nothing Then DetailsTable.Rows.Clear()
                RaiseEvent OnNewRow(sender, e)
            Catch ex As Exception
                MessageBox.Show(String.Format("AgregarSimpleButton_Click: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If

    End Sub
    Private Sub EditarSimpleButton_Click(sender As Object, e As EventArgs) Handles EditarSimpleButton.Click
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If BookGridControl.DataSource IsNot Nothing Then
                    ' With no data source or no rows, the click does nothing and the grid view
                    ' stays visible.
                    If BookGridView.DataRowCount > 0 Then
                        ShowBookCapture()
                        Dim datarow As DataRow = BookGridView.GetFocusedDataRow()
                        SelectedRowGuid = datarow("row_guid").ToString
                        CtrL_BookCaptureDoc.objDocumentUI.SetDocumentNumber(datarow)
                        Dim DetailsTable As DataTable = CtrL_BookCaptureDoc.dgvDetail.DataSource
                        If DetailsTable IsNot Nothing Then
                            DetailsTable.Rows.Clear()
                            ' Copies the header's children through the "Details" relation into the
                            ' capture table, keeping their row_guid values for SetDetailsChanges
                            ' to match. AcceptChanges then marks them Unchanged, so only edits
                            ' made during this capture count as Added, Modified or Deleted.
                            Dim DetailsRows As DataRow() = datarow.GetChildRows("Details")
                            For Each Item As DataRow In DetailsRows
                                DetailsTable.ImportRow(Item)
                            Next
                            DetailsTable.AcceptChanges()
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("EditarSimpleButton_Click: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    Private Sub BorrarSimpleButton_Click(sender As Object, e As EventArgs) Handles BorrarSimpleButton.Click
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If BookGridView.DataSource IsNot Nothing AndAlso BookGridView.DataRowCount > 0 Then
                    ' Nothing is deleted unless the user answers Yes; the deletion stays in the
                    ' dataset until Update runs.
                    If MessageBox.Show("¿Confirma que desea eliminar el registro seleccionado?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        BookGridView.DeleteSelectedRows()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("BorrarSimpleButton_Click: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub AceptarSimpleButton_Click(sender As Object, e As EventArgs) Handles AceptarSimpleButton.Click
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Moving focus away and back to the button makes any editor still holding a typed
                ' value lose focus, so that value is committed before calculation and validation.
                GeneralLayoutControl.Focus()
                AceptarSimpleButton.Focus()
                CtrL_BookCaptureDoc.objDocumentUI.CalculateFields()
                ' Calculated fields are computed first, so the check sees derived values. If
                ' validation fails, the capture stays open and no row is written.
                If CtrL_BookCaptureDoc.objDocumentUI.DataIsValid Then
                    CtrL_BookCaptureDoc.objDocumentUI.bindingHeader(Nothing)
                    ' The focused row is the one Agregar focused or the one Editar read, so it
                    ' receives the header values.
                    CtrL_BookCaptureDoc.objDocumentUI.bindingHeader(BookGridView.GetFocusedDataRow())
                    ' This must come before HideBookCapture, which empties SelectedRowGuid.
                    Call SetDetailsChanges()
                    Call HideBookCapture()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("AceptarSimpleButton_Click: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    Private Sub CancelarSimpleButton_Click(sender As Object, e As EventArgs) Handles CancelarSimpleButton.Click
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                CtrL_BookCaptureDoc.objDocumentUI.CancelHeaderEdition()
                ' For an edit there is no detail cleanup, because Editar's detail changes live
                ' only in the capture table, which was never copied back.
                If IsNew Then
                    If BookGridView.DataSource IsNot Nothing AndAlso BookGridView.DataRowCount > 0 Then
                        ' The new row is still in the Added state, so deleting it removes it from
                        ' the table entirely instead of leaving a Deleted row for Update.
                        BookGridView.DeleteSelectedRows()
                    End If
                End If
                Call HideBookCapture()
            Catch ex As Exception
                MessageBox.Show(String.Format("CancelarSimpleButton_Click: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub BookGridView_DoubleClick(sender As Object, e As EventArgs) Handles BookGridView.DoubleClick
        ' The edit opens only when IsRow accepts the view, so a double-click that IsRow rejects
        ' does nothing.
        If IsRow(BookGridView) Then EditarSimpleButton.PerformClick()
    End Sub

    Sub LoadData()
        Try
            ' The capture panel stays hidden while loading. If an exception skips the line that
            ' shows it again, it remains hidden.
            CtrL_BookCaptureDoc.PanelControl1.Visible = False
            ' The caller must set a positive BookId before calling.
            If BookId <= 0 Then Throw New Exception("No es posible obtener el esquema de la tabla de este book por lo cual no será posible editarlo. Revise este problema con su administrador de sistemas.")
            BookInfo = New CLS_Book().GetBook(BookId)
            ' A TemplateId of zero or less falls back to the template stored on the book.
            If TemplateId <= 0 Then TemplateId = BookInfo.TemplateId
            If BookDataset Is Nothing Then
                ' Without a filter, the dataset is built with the condition "0>1", which as a
                ' comparison is never true.
                If String.IsNullOrWhiteSpace(PredefinedFilter) Then
                    BookDataset = New CLS_BookDataset(BookId, "0>1", Nothing, True)
                Else
                    BookDataset = New CLS_BookDataset(BookId, PredefinedFilter, Nothing, True)
                End If
            End If
            If BookDataset.HeaderTable IsNot Nothing Then
                ' Auto-population is off, so the grids show only the columns built from template
                ' fields below.
                BookGridView.OptionsBehavior.AutoPopulateColumns = False
                DetailsGridView.OptionsBehavior.AutoPopulateColumns = False
                BookGridControl.DataSource = BookDataset.HeaderTable
                HeaderFields = CLS_Template_Field_Collection.getTemplateFields(TemplateId, "E")
                ' Columns follow tab order, and VisibleIndex counts from 1 with null fields
                ' skipped. For example, fields with tab indexes 3, 1 and 7 get VisibleIndex 2, 1
                ' and 3.
                HeaderFields = CLS_Template_Field_Collection.SortFieldsByTabIndex(HeaderFields)
                Dim TabIndex As Integer = 1
                For Each TemplateField As CLS_Template_Fields In HeaderFields
                    If TemplateField IsNot Nothing Then
                        Dim GColumn As New DevExpress.XtraGrid.Columns.GridColumn()
                        GColumn.Caption = TemplateField.Description
                        GColumn.FieldName = TemplateField.FieldName
                        ' Grid cells are neither editable nor focusable because all editing
                        ' happens in the capture form.
                        GColumn.OptionsColumn.ReadOnly = True
                        GColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        GColumn.VisibleIndex = TabIndex
                        GColumn.Width = TemplateField.Width
                        GColumn.Visible = Not TemplateField.Hide
                        GColumn.OptionsColumn.AllowEdit = False
                        GColumn.OptionsColumn.AllowFocus = False
                        GColumn.OptionsColumn.ReadOnly = True
                        BookGridView.Columns.Add(GColumn)
                        TabIndex += 1
                    End If
                Next
                DetailsFields = CLS_Template_Field_Collection.getTemplateFields(TemplateId, "D")
                ' Detail buttons and detail columns are set up only when the template returns at
                ' least one detail field.
                If DetailsFields IsNot Nothing AndAlso DetailsFields.Count > 0 Then
                    BookGridView.OptionsView.ShowDetailButtons = True
                    DetailsFields = CLS_Template_Field_Collection.SortFieldsByTabIndex(DetailsFields)
                    TabIndex = 1
                    For Each TemplateField As CLS_Template_Fields In DetailsFields
                        If TemplateField IsNot Nothing Then
                            Dim GColumn As New DevExpress.XtraGrid.Columns.GridColumn()
                            GColumn.Caption = TemplateField.Description
                            GColumn.FieldName = TemplateField.FieldName
                            GColumn.OptionsColumn.ReadOnly = True
                            GColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                            GColumn.VisibleIndex = TabIndex
                            GColumn.Width = TemplateField.Width
                            GColumn.Visible = Not TemplateField.Hide
                            GColumn.OptionsColumn.AllowEdit = False
                            GColumn.OptionsColumn.AllowFocus = False
                            GColumn.OptionsColumn.ReadOnly = True
                            DetailsGridView.Columns.Add(GColumn)
                            TabIndex += 1
                        End If
                    Next
                End If
                ' The capture form gets the same dataset instance, so the rows it binds are the
                ' rows shown in this grid.
                With CtrL_BookCaptureDoc
                    .BookId = BookId
                    .TemplateId = TemplateId
                    .BookDataSet = BookDataset
                    .LoadData()
                End With
            End If
            CtrL_BookCaptureDoc.PanelControl1.Visible = True
            ' The control starts in grid view with IsNew and SelectedRowGuid reset.
            Call HideBookCapture()
        Catch ex As Exception
            MessageBox.Show(String.Format("LoadData: {0}", ex.Message))
        End Try
    End Sub

    Private Sub ShowBookCapture()
        Try
            ' BeginUpdate with EndUpdate in Finally makes the layout repaint once and always
            ' unlocks it. Errors are rethrown with the method name prefixed, so the calling
            ' handler's message shows where they came from.
            GeneralLayoutControl.BeginUpdate()
            TableLayoutControlGroup.Enabled = False
            TableLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            CaptureLayoutControlGroup.Enabled = True
            CaptureLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        Catch ex As Exception
            Throw New Exception(String.Format("ShowBookCapture: {0}", ex.Message))
        Finally
            GeneralLayoutControl.EndUpdate()
        End Try
    End Sub

    Private Sub HideBookCapture()
        Try
            ' Resetting here makes IsNew and SelectedRowGuid meaningful only while the capture
            ' view is open.
            IsNew = False
            SelectedRowGuid = String.Empty
            GeneralLayoutControl.BeginUpdate()
            TableLayoutControlGroup.Enabled = True
            TableLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            CaptureLayoutControlGroup.Enabled = False
            CaptureLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Catch ex As Exception
            Throw New Exception(String.Format("HideBookCapture: {0}", ex.Message))
        Finally
            GeneralLayoutControl.EndUpdate()
        End Try
    End Sub

    Sub Update()
        Try
            ' Does nothing until LoadData has created a dataset or received one.
            If BookDataset IsNot Nothing Then BookDataset.Update()
        Catch ex As Exception
            MessageBox.Show(String.Format("Update: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub SetDetailsChanges()
        Dim DetailsTable As DataTable = CtrL_BookCaptureDoc.dgvDetail.DataSource
        ' Row states are relative to Editar's AcceptChanges or to Agregar's emptied table, so rows
        ' the user added show as Added and rows the user changed show as ModifiedCurrent.
        Dim addedRows As DataRow() = DetailsTable.Select("", "", DataViewRowState.Added)
        Dim modifiedRows As DataRow() = DetailsTable.Select("", "", DataViewRowState.ModifiedCurrent)
        Dim deletedRows As DataRow() = DetailsTable.Select("", "", DataViewRowState.Deleted)
        For Each item As DataRow In addedRows
            ' Each new detail row gets its own GUID and its parent's key before ImportRow copies
            ' it, still Added, into the dataset's detail table.
            item("row_guid") = Guid.NewGuid().ToString()
            item("parent_row_guid") = SelectedRowGuid
            BookDataset.DetailsTable.ImportRow(item)
        Next
        For Each item As DataRow In modifiedRows
            ' Matches by row_guid and copies values by column position over the dataset table's
            ' column count, so both tables need the same column order.
            Dim rows As DataRow() = BookDataset.DetailsTable.Select(String.Format("row_guid = '{0}'", item("row_guid").ToString))
            For Each RowItem As DataRow In rows
                For I As Integer = 0 To BookDataset.DetailsTable.Columns.Count - 1
                    RowItem(I) = item(I)
                Next
            Next
        Next
        ' Deleted rows cannot be read for their values. Instead, every current child of the header
        ' is looked up among the rows still present in the capture table. For example, with
        ' children A, B and C and B deleted, only B has no match and is deleted.
        If deletedRows.Length > 0 Then
            Dim rows As DataRow() = BookDataset.HeaderTable.Select(String.Format("row_guid = '{0}'", SelectedRowGuid))
            If rows.Length > 0 Then
                Dim DetailsRows As DataRow() = rows(0).GetChildRows("Details")
                Dim rowsToDelete As New List(Of DataRow)
                For Each item As DataRow In DetailsRows
                    ' Select with only a filter searches current rows, so rows the user deleted in
                    ' the capture table are not found.
                    Dim MatchingRows As DataRow() = DetailsTable.Select(String.Format("row_guid = '{0}'", item("row_guid").ToString))
                    If MatchingRows.Length <= 0 Then rowsToDelete.Add(item)
                Next
                For Each deletedItem As DataRow In rowsToDelete
                    deletedItem.Delete()
                Next
            End If
        End If

    End Sub
End Class
End Namespace
