' Lets a user pick a book, narrow its records with a filter and then delete, copy or move the
' matching header rows. LoadData builds a CLS_BookDataset for the chosen book and filter and binds
' its HeaderTable to the grid. DeleteRows, CopyRows and the move handler all work on that same
' dataset and on m_LoadedBookId rather than on the current book selector. On load, session
' variables can preset the book, a stored filter and an automatic delete, so LoadSessionVariables
' must run before LoadInitialValues. Event handlers clear bEnableEvents while they run, so a
' handler that tests it returns at once until the work finishes.
#Region " Option Statements "
Option Explicit On
#End Region

#Region " Imports Statements "
Imports LORVAVEX.EVRERA.Data.GeneralTables
Imports LORVAVEX.EVRERA.Forms.Generic
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports DevExpress.XtraEditors.Controls
#End Region

Namespace eBook
Public Class xEBP160011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

#Region " Constants "

    ''' <summary>
    ''' Prefix for the session variable keys read in LoadSessionVariables, giving names such as
    ''' "DELREC.BOOK_ID".
    ''' </summary>
    Private Const ModuleName As String = "DELREC."
#End Region

#Region " Members "
    ''' <summary>
    ''' Starts empty, so LoadSessionVariables returns at its length check and reads no session when
    ''' no id was assigned.
    ''' </summary>
    Private m_SessionId As String = ""
    ''' <summary>
    ''' Book to preselect on load; LoadInitialValues applies it only when it is greater than zero.
    ''' </summary>
    Private m_BookIdRequested As Integer
    ''' <summary>
    ''' Stored filter to apply on load; zero or less means no filter is preloaded.
    ''' </summary>
    Private m_FilterId As Integer
    ''' <summary>
    ''' When True, LoadInitialValues deletes whatever rows it loaded, without the confirmation the
    ''' delete button asks for.
    ''' </summary>
    Private m_AutoStartProcess As Boolean
#End Region

#Region " Properties "
    Public Property SessionId() As String
        Get
            Return m_SessionId
        End Get
        Set(ByVal Value As String)
            m_SessionId = Value
        End Set
    End Property

    Public Property BookIdRequested() As Integer
        Get
            Return m_BookIdRequested
        End Get
        Set(ByVal Value As Integer)
            m_BookIdRequested = Value
        End Set
    End Property

    Public Property FilterId() As Integer
        Get
            Return m_FilterId
        End Get
        Set(ByVal Value As Integer)
            m_FilterId = Value
        End Set
    End Property

    Public Property AutoStartProcess() As Boolean
        Get
            Return m_AutoStartProcess
        End Get
        Set(ByVal Value As Boolean)
            m_AutoStartProcess = Value
        End Set
    End Property
#End Region

#Region " Event-Handling Methods "
    ''' <summary>
    ''' Rows currently shown in the grid; stays Nothing until LoadData succeeds. Delete, copy and
    ''' move all act on its HeaderTable.
    ''' </summary>
    Private BookDataset As CLS_BookDataset
    ''' <summary>
    ''' Book id that BookDataset was built from, captured in LoadData at the same moment as the
    ''' dataset.
    ''' </summary>
    Private m_LoadedBookId As Integer

    ''' <summary>
    ''' One-time setup of the form: fills the book lookup, sets the button states and applies any
    ''' preset session values.
    ''' </summary>
    Private Sub xEBP160011_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing bStart makes any later Load event exit here unless bStart is set again.
        If Not bStart Then Exit Sub

        bStart = False
        If Not bEnableEvents Then Exit Sub

        bEnableEvents = False
        Cursor = Cursors.WaitCursor
        FormNameBarStaticItem.Caption = Name

        RowsToDeleteGridView.ShowFindPanel()

        Try
            SetProgramMessage("Cargando la información de los books...")
            ' The help table's first column is used as the lookup value (the book id) and its
            ' second column as the displayed text.
            Dim dtBooks As DataTable = CType(New CLS_Book(), CLS_Book).GetSimpleHelpTable

            BookRepositoryItemLookUpEdit.DataSource = dtBooks
            BookRepositoryItemLookUpEdit.DisplayMember = dtBooks.Columns(1).ColumnName
            BookRepositoryItemLookUpEdit.ValueMember = dtBooks.Columns(0).ColumnName

            ' The grid has no data source yet at this point, so the delete, copy and move buttons
            ' start disabled.
            EnableDisableButtons()
            ' Must come before LoadInitialValues, which reads the BookIdRequested, FilterId and
            ' AutoStartProcess values filled in here.
            LoadSessionVariables()
            LoadInitialValues()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBP160011_Load: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the button states in step with the grid each time LoadData binds a new HeaderTable.
    ''' </summary>
    Private Sub RowsToDeleteGridView_DataSourceChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RowsToDeleteGridView.DataSourceChanged
        EnableDisableButtons()
    End Sub

    ''' <summary>
    ''' Opens the filter builder for the selected book and writes the resulting filter string into
    ''' the filter bar item.
    ''' </summary>
    Private Sub FilterRepositoryItemButtonEdit_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles FilterRepositoryItemButtonEdit.ButtonClick
        If Not bEnableEvents Then Exit Sub

        bEnableEvents = False
        Cursor = Cursors.WaitCursor
        Try
            If BookBarEditItem.EditValue IsNot Nothing Then
                Dim bookId As Integer = CInt(BookBarEditItem.EditValue)
                Dim bookBs As New CLS_Book
                Dim bookInfo As CLS_BookInfo = bookBs.GetBook(bookId)

                If bookInfo.Id > 0 Then
                    SetProgramMessage("Cargando formulario para selección de filtros...")
                    Using xFrm As New xEBC410011
                    With xFrm
                        ' Offers the book's fixed fields ("E") together with its template's fields
                        ' ("E"), merged and then ordered by tab index.
                        .Fields = CLS_Template_Field_Collection.SortFieldsByTabIndex(bookBs.GetFixedFields("E") +
                            CLS_Template_Field_Collection.getTemplateFields(bookInfo.TemplateId, "E"))
                        .Text = UCase("Captura de Criterio para Eliminacion")
                        .ShowDialog()
                        ' The filter string is copied back after the dialog closes, whatever the
                        ' dialog result was.
                        FilterBarEditItem.EditValue = .FilterString
                        If .DialogResult = DialogResult.OK Then
                            If FilterBarEditItem.EditValue.ToString.Length = 0 Then
                                MessageBox.Show("Debe seleccionar por lo menos un criterio para la eliminacion", "Aviso")
                                ' Leaving here inside Using and Try still disposes the dialog and
                                ' runs the Finally block, so the flags and the cursor are
                                ' restored.
                                Exit Sub
                            End If
                        End If
                    End With
                    End Using
                Else
                    MessageBox.Show("No fue posible obtener los datos del book a utilizar.")
                End If
            Else
                MessageBox.Show("Primero debe seleccionar el book a utilizar.")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("FilterRepositoryItemButtonEdit_ButtonClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub LoadDataBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles LoadDataBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub

        bEnableEvents = False
        Cursor = Cursors.WaitCursor
        Try
            LoadData()
        Catch ex As Exception
            MessageBox.Show(String.Format("LoadDataBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every row currently loaded in BookDataset after the user confirms.
    ''' </summary>
    Private Sub DeleteRowsBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteRowsBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub

        bEnableEvents = False
        Cursor = Cursors.WaitCursor
        Try
            If BookDataset IsNot Nothing AndAlso BookDataset.HeaderTable IsNot Nothing AndAlso BookDataset.HeaderTable.Rows.Count > 0 Then
                If MessageBox.Show("¿Confirma que desea eliminar estos registros?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    If DeleteRows() Then
                        MessageBox.Show("Registros eliminados correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("Ocurrió un problema por lo cual no pudo eliminar los registros.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
            Else
                MessageBox.Show("No hay registros por eliminar, intente primero utilizando algún otro filtro.")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("DeleteRowsBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Copies the loaded rows into another book. True lets the target be the source book after a
    ''' duplicate warning.
    ''' </summary>
    Private Sub CopyRowsBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles CopyRowsBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub

        bEnableEvents = False
        Cursor = Cursors.WaitCursor
        Try
            If CopyRows(True) Then
                MessageBox.Show("Registros copiados al book destino correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("CopyRowsBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub MoveRowsBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles MoveRowsBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub

        bEnableEvents = False
        Cursor = Cursors.WaitCursor
        Try
            ' AndAlso means DeleteRows runs only when CopyRows returned True. A cancelled, refused
            ' or failed copy therefore leaves the source rows in place. Passing False rejects the
            ' loaded book as the target.
            If CopyRows(False) AndAlso DeleteRows() Then
                MessageBox.Show("Los registros se movieron correctamente al book destino.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("MoveRowsBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' These three grid actions do not test bEnableEvents, so they run even while another handler
    ''' is busy.
    ''' </summary>
    Private Sub PreviewBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewBarButtonItem.ItemClick
        RowsToDeleteGridControl.ShowPrintPreview()
    End Sub

    Private Sub Export2ExcelBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles Export2ExcelBarButtonItem.ItemClick
        CLS_Excel.ExportAndOpenExcelFile(RowsToDeleteGridControl)
    End Sub

    Private Sub SearchBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        RowsToDeleteGridView.ShowFindPanel()
    End Sub

#End Region

#Region " Private Methods "
    ''' <summary>
    ''' All three actions need at least one visible row. Example: a filter matching no records gives
    ''' RowCount 0 and disables all three buttons.
    ''' </summary>
    Private Sub EnableDisableButtons()
        DeleteRowsBarButtonItem.Enabled = RowsToDeleteGridView.RowCount > 0
        CopyRowsBarButtonItem.Enabled = RowsToDeleteGridView.RowCount > 0
        MoveRowsBarButtonItem.Enabled = RowsToDeleteGridView.RowCount > 0
    End Sub

    ''' <summary>
    ''' Marks every HeaderTable row as deleted and writes the changes with BookDataset.Update. It
    ''' returns True only on that path. With no dataset or no rows it reaches End Function and
    ''' returns False, the Boolean default, without deleting anything.
    ''' </summary>
    Private Function DeleteRows() As Boolean
        Dim dt As DataTable = CType(RowsToDeleteGridControl.DataSource, DataTable)

        If BookDataset IsNot Nothing AndAlso BookDataset.HeaderTable IsNot Nothing AndAlso BookDataset.HeaderTable.Rows.Count > 0 Then
            For Each drBook As DataRow In BookDataset.HeaderTable.Rows
                drBook.Delete()
            Next
            BookDataset.Update()
            Return True
        End If

    End Function

    ''' <summary>
    ''' Reads the book id, filter id and auto-start flag from the session named by SessionId. A key
    ''' that is missing or empty leaves its property unchanged.
    ''' </summary>
    Private Sub LoadSessionVariables()
        Try
            If SessionId.Length = 0 Then Exit Sub

            Dim SVC As New CLS_SESS_VARS(SessionId)
            ' A lookup that yields session id 0 is treated as no session, and no variables are
            ' read.
            If SVC.getSessionId = 0 Then
                Exit Sub
            End If

            'Declaraciones para obtener las diferentes variables de la sesion
            Dim strTemp As String
            Dim blCanRestart As Boolean

            'Id del book
            strTemp = SVC.getVar(ModuleName + "BOOK_ID", blCanRestart)
            ' Text that cannot convert to Integer throws here and goes to the Catch below. Any
            ' variables not read yet then keep their defaults.
            If strTemp.Length > 0 Then BookIdRequested = CType(strTemp, Integer)

            'Id del filtro
            strTemp = SVC.getVar(ModuleName + "FILTER_ID", blCanRestart)
            If strTemp.Length > 0 Then FilterId = CType(strTemp, Integer)

            'Auto Start
            strTemp = SVC.getVar(ModuleName + "START_PROCESS", blCanRestart)
            ' Converted with the usual VB string-to-Boolean rules, so text such as "True" or
            ' "False" is expected.
            If strTemp.Length > 0 Then AutoStartProcess = CType(strTemp, Boolean)

        Catch ex As Exception
            MessageBox.Show("Error en la función EP160010.loadSessionVariables(" & ex.TargetSite.Name & "): " & ex.Message, _
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds BookDataset from the selected book and the current filter text and binds it to the
    ''' grid. An empty filter loads the whole book, but only after the user agrees.
    ''' </summary>
    Private Sub LoadData()
        Try
            If BookBarEditItem.EditValue IsNot Nothing Then

                If FilterBarEditItem.EditValue Is Nothing OrElse String.IsNullOrEmpty(FilterBarEditItem.EditValue.ToString) Then
                    If MessageBox.Show("No seleccionó ningun filtro, eso significa que trabajaría con todos los registros del book. ¿Desea continuar utilizando todos los registros del book?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                End If

                SetProgramMessage("Obteniendo los registros seleccionados del book...")
                Dim bookId As Integer = CInt(BookBarEditItem.EditValue)
                ' Stays empty when the filter bar item holds Nothing, and CLS_BookDataset then
                ' receives "" for the filter.
                Dim strFilter = ""
                If FilterBarEditItem.EditValue IsNot Nothing Then
                    strFilter = FilterBarEditItem.EditValue.ToString.Trim
                End If
                BookDataset = New CLS_BookDataset(bookId, strFilter)
                ' Recorded together with the dataset so that copy and move use the loaded book
                ' even if the book selector changes afterwards.
                m_LoadedBookId = bookId
                RowsToDeleteGridControl.DataSource = BookDataset.HeaderTable
                ' Binding the new table raises DataSourceChanged, which refreshes the button
                ' states before the columns are resized.
                RowsToDeleteGridView.BestFitColumns()
            Else
                MessageBox.Show("Primero debe seleccionar el book con el cual va a trabajar.")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the preset book and filter and can delete at once. This runs inside Load, so any
    ''' dialogs it raises appear before the form is shown.
    ''' </summary>
    Private Sub LoadInitialValues()
        Try
            If BookIdRequested > 0 Then
                BookBarEditItem.EditValue = BookIdRequested
            End If
            If FilterId > 0 Then
                ' A preset filter needs a book to check against. Without a selected book, it is
                ' ignored and no data is loaded.
                If BookBarEditItem.EditValue IsNot Nothing AndAlso CInt(BookBarEditItem.EditValue) > 0 Then
                    Dim bookInfo As CLS_BookInfo = CType(New CLS_Book(), CLS_Book).GetBook(CInt(BookBarEditItem.EditValue))
                    Dim tf As New CLS_TemplateFilters(FilterId)
                    ' A filter that either check refuses is neither applied nor loaded, and the
                    ' auto start below is skipped.
                    If CLS_TemplateFilters.FilterisValidforTemplate(FilterId, bookInfo.TemplateId) = False Then
                        MessageBox.Show("El filtro seleccionado no es valido para el Book", "Aviso")
                        Exit Sub
                    End If
                    If tf.HasQuestions() Then
                        MessageBox.Show("El filtro seleccionado no es valido para el Book por no ser fijo", "Aviso")
                        Exit Sub
                    End If
                    FilterBarEditItem.EditValue = tf.FilterSelection
                    ' When the stored filter selection is empty, LoadData still asks before
                    ' loading every record of the book.
                    LoadData()
                End If
            End If
            ' If no data was loaded, for example when FilterId is 0, DeleteRows finds no dataset
            ' and returns False. Nothing is then deleted or shown.
            If AutoStartProcess Then
                If DeleteRows() Then
                    MessageBox.Show("Registros eliminados correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' The form is hidden only after a successful automatic delete.
                    Me.Hide()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for a target book and imports each loaded header row into it, one document at a time.
    ''' Returns True only when every row has been processed. Cancelling, rejecting the target, an
    ''' empty dataset or an exception all give False.
    ''' </summary>
    Private Function CopyRows(ByVal AllowSameTargetBook As Boolean) As Boolean
        Try
            If BookDataset IsNot Nothing AndAlso BookDataset.HeaderTable IsNot Nothing AndAlso BookDataset.HeaderTable.Rows.Count > 0 Then
                Using xSelectBook As New xFrmSimpleLookUpSelector
                    With xSelectBook
                        .InstructionsLabelControl.Text = "Seleccione el book al cual va a copiar la información de los registros seleccionados."
                        .LabelControl.Text = "Book:"
                        Dim bookBs As New CLS_Book
                        Dim bookInfoSource As CLS_BookInfo = bookBs.GetBook(m_LoadedBookId)
                        ' The target choices are the books that FindBy returns for a CLS_BookInfo
                        ' carrying the source book's TemplateId.
                        Dim bookList As List(Of CLS_BookInfo) = bookBs.FindBy(New CLS_BookInfo() With {.TemplateId = bookInfoSource.TemplateId})
                        .LookUpEdit.Properties.DataSource = bookList
                        .LookUpEdit.Properties.ValueMember = "Id"
                        .LookUpEdit.Properties.DisplayMember = "Name"
                        .LookUpEdit.Properties.Columns.Add(New LookUpColumnInfo With {.FieldName = "Name", .Caption = "Nombre del book"})
                        .LookUpEdit.Properties.Columns.Add(New LookUpColumnInfo With {.FieldName = "Description", .Caption = "Descripción"})
                        If .ShowDialog = DialogResult.OK Then
                            If .LookUpEdit.EditValue IsNot Nothing Then
                                ' Choosing the source book as target is refused when
                                ' AllowSameTargetBook is False (move). With True (copy), it needs
                                ' a second confirmation because the rows would be duplicated in
                                ' the same book.
                                If CInt(.LookUpEdit.EditValue) = m_LoadedBookId Then
                                    If Not AllowSameTargetBook Then
                                        MessageBox.Show("Eligió como book destino el mismo book de origen. Esta opción no se puede utilizar de esa forma.",
                                            "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        Return False
                                    Else
                                        If MessageBox.Show("Seleccionó el mismo book de origen y destino. Esto puede duplicar los registros seleccionados. ¿Desea continuar duplicando los registros?",
                                                "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                                            Return False
                                        End If

                                    End If
                                End If

                                SetProgramMessage("Copiando los registros al book destino. Espere un momento por favor...")

                                'Obtener el bookInfo del book destino
                                Dim bookInfo As CLS_BookInfo = bookBs.GetBook(CInt(.LookUpEdit.EditValue))
                                'Para utilizar la barra de progreso de manera más eficiente asi que la creamos para hacerlo con la información del fichero a procesar
                                'que se tiene en memoria
                                Dim dtProgress As New ProgressTableDataTable
                                Dim drProgress As ProgressTableRow = dtProgress.NewProgressTableRow
                                Dim increment As Double = 100 / BookDataset.HeaderTable.Rows.Count
                                ' Example: with 4 header rows the bar's maximum is 4, and Value
                                ' starts at 1. The messages then read "1 de 4" through "4 de 4",
                                ' and Value ends at 5.
                                drProgress("Maximum") = BookDataset.HeaderTable.Rows.Count
                                drProgress("Value") = 1
                                dtProgress.Rows.Add(drProgress)

                                Using xProgress As New xFrmProgress(dtProgress)
                                    xProgress.ProgressBarControl1.Properties.Maximum = BookDataset.HeaderTable.Rows.Count
                                    xProgress.Show()
                                    For Each drHeader As DataRow In BookDataset.HeaderTable.Rows
                                        drProgress("Message") = String.Format("Actualizando registro {0} de {1}...", drProgress("Value"), BookDataset.HeaderTable.Rows.Count)
                                        With New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(bookInfo)
                                            ' The source book is the book the grid rows were
                                            ' loaded from, whatever the book selector holds
                                            ' now.
                                            .ImportDocument(m_LoadedBookId, CInt(drHeader("NUM_DOC")))
                                            ' Each document is saved separately. If one row
                                            ' throws, the rows saved before it stay in the target
                                            ' and the function returns False.
                                            .Save()
                                        End With
                                        drProgress("Value") += 1
                                        ' Lets the progress form repaint during the loop. Other
                                        ' queued events are processed too, but handlers that test
                                        ' bEnableEvents exit early because it is still False.
                                        Application.DoEvents()
                                    Next
                                    xProgress.Close()

                                End Using
                                Return True
                            End If
                        End If
                    End With
                End Using

            End If
        Catch ex As Exception
            ' The error is reported here and not rethrown, so callers only see False. In a move,
            ' this stops DeleteRows from running.
            MessageBox.Show(ex.Message)
        End Try

    End Function
#End Region

End Class
End Namespace
