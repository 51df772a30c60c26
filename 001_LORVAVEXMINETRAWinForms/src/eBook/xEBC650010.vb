' Runs a wizard dialog that builds a tree-structure configuration for a chosen book and saves it
' through CLS_BookTreeStructCfg. On first activation the book lookup is filled. The configuration
' page sets the category combo, and the book page checks the choice; when the combo is at index 0
' it also works out a category book name. Entering the field page builds two field lists, and
' header fields are moved between them. Committing the options page can create the category book,
' then builds and saves TreeCfg. VerifyBook, Bookname and CategoryBookId carry values from
' validation and book creation into the commit step.
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.EntityLayer
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports DevExpress.XtraNavBar
Imports DevExpress.Utils
Imports System.ComponentModel
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports DevExpress.XtraWizard

Namespace eBook
Public Class xEBC650010

    ''' <summary>
    ''' Source list holding the fields of the book picked in BookLookUpEdit. It is rebuilt each time
    ''' the field page is entered forward.
    ''' </summary>
    Private WithEvents BookControl As BookFieldsXtraUserControl
    ''' <summary>
    ''' Target list of chosen fields. Its items become FieldCfg entries on commit, and it starts
    ''' empty whenever LoadBookFields runs.
    ''' </summary>
    Private SelectedFieldsBookControl As BookFieldsXtraUserControl
    Private IsCategoryBook As Boolean = False
    ''' <summary>
    ''' Id of the category book created on commit. It stays 0 unless CreateNewBookCategory gets an
    ''' id above 0, and it is copied into TreeCfg.BookCategoryId.
    ''' </summary>
    Private CategoryBookId As Integer = 0
    ''' <summary>
    ''' Set during book-page validation from whether "eProductCategory" exists. On commit, False
    ''' means the catalog book is created before the category book.
    ''' </summary>
    Private VerifyBook As Boolean = False
    ''' <summary>
    ''' Category book name worked out during book-page validation and used on commit. For a book
    ''' displayed as "Ventas", it becomes "CategoriaVentas".
    ''' </summary>
    Private Bookname As String
    ''' <summary>
    ''' Result of the wizard, filled and saved on commit. It can be read by the caller once Finish
    ''' has set DialogResult to OK.
    ''' </summary>
    Property TreeCfg As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo


    ''' <summary>
    ''' bStart limits the setup to the first activation, so switching focus back to the form does
    ''' not reload the lookup.
    ''' </summary>
    Private Sub EC650010_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Me.bStart Then
            Me.bStart = False
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                Try
                    Me.Text = My.Resources.AssemblyName
                    Me.FormNameBarStaticItem.Caption = Me.Name
                    Me.InitData()
                Catch ex As Exception
                    Dim strMsg As String
                    strMsg = String.Format("EC650010_Activated: {0}", ex.Message)
                    CLS_EventLog.WriteToEventLog(strMsg, "eBook", EventLogEntryType.Error, "Application")
                    MessageBox.Show(strMsg)
                Finally
                    Me.SetProgramMessage("")
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every check runs even after an earlier one fails, so the last failing check sets ErrorText.
    ''' The category-name checks throw instead, and the Catch marks the page invalid and shows the
    ''' message.
    ''' </summary>
    Private Sub SelectBookWizardPage_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles SelectBookWizardPage.PageValidating
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                If e.Direction = Direction.Forward Then
                    If String.IsNullOrEmpty(Me.BookCaregoryComboBoxEdit.Text) Then
                        e.Valid = False
                        e.ErrorText = "Debe seleccionar si es un book de categorias."
                        Me.BookCaregoryComboBoxEdit.Focus()
                    End If

                    If Me.BookLookUpEdit.EditValue Is Nothing Then
                        e.Valid = False
                        e.ErrorText = "Debe seleccionar el book a utilizar."
                        Me.BookLookUpEdit.Focus()
                    End If

                    ' Index 0 is the category option, set from CategoryCheckEdit on the
                    ' configuration page. Only this path prepares a new category book.
                    If Me.BookCaregoryComboBoxEdit.SelectedIndex = 0 Then
                        Dim TestBook As New CLS_Book
                        Dim NewBook As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo
                        VerifyBook = TestBook.ChkifBookExists("eProductCategory")
                        Bookname = "[Seleccione el book a utilizar]"

                        ' A book whose displayed text is still the placeholder counts as "not
                        ' selected" and stops the wizard here.
                        If Not (Me.BookLookUpEdit.Text = "[Seleccione el book a utilizar]") Then
                            Bookname = String.Format("Categoria{0}", Me.BookLookUpEdit.Text)
                            If Not String.IsNullOrEmpty(Bookname) Then
                                ' The name must not already be taken. Otherwise the commit step
                                ' would try to create a duplicate category book.
                                If Not TestBook.ChkifBookExists(Bookname) Then
                                Else
                                    Throw New Exception(String.Format("El book de categoria {0} ya existe.", Bookname))
                                End If
                            Else
                                Throw New Exception(String.Format("El nombre {0} Ya esta siendo utilizado por otro book.", Bookname))
                            End If
                        Else
                            Throw New Exception("Debe seleccionar primero un Book al cual quiere agregarle un book categoria.")
                        End If
                    End If


                End If
            Catch ex As Exception
                e.Valid = False
                Dim strMsg As String
                strMsg = String.Format("SelectBookWizardPage_PageValidating: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(strMsg, "eBook", EventLogEntryType.Error, "Application")
                MessageBox.Show(strMsg)
            Finally

                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Only sets the dialog result. Saving has already happened in
    ''' SelectOptionsWizardPage_PageCommit.
    ''' </summary>
    Private Sub TreeStructWizardControl_FinishClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TreeStructWizardControl.FinishClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub TreeStructWizardControl_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageChangedEventArgs) Handles TreeStructWizardControl.SelectedPageChanged
        'Revisar que la pastilla de Campos
        If e.Page Is FieldSelectionWizardPage Then
            ' The field controls are rebuilt only on forward entry. Going back to this page keeps
            ' the current selections, while re-entering from the book page discards them.
            If e.Direction = Direction.Forward Then
                'Se eligio la siguiente pagina
                LoadBookFields()
                Dim f As New xEBA110012
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the focused field from the source list to the selected list. No bEnableEvents guard is
    ''' used here, and an exception, such as a null control before LoadBookFields has run, is only
    ''' shown.
    ''' </summary>
    Private Sub SelectSimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectSimpleButton.Click
        Try
            If Not Me.BookControl.lsvCampos.FocusedItem Is Nothing Then
                ' Asks for confirmation when the selected count is a positive multiple of 5. For
                ' example, with 5 or 10 fields already chosen, adding the 6th or 11th prompts,
                ' while 0 or 7 does not.
                If Me.SelectedFieldsBookControl.lsvCampos.Items.Count > 0 AndAlso Me.SelectedFieldsBookControl.lsvCampos.Items.Count Mod 5 = 0 Then
                    If System.Windows.Forms.MessageBox.Show("No es recomendable agregar tantos campos debido a que puede afectar el rendimiento del programa. ¿Confirma que desea seguir agregando campos?",
                                                            "Pregunta",
                                                            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then

                        Exit Sub
                    End If
                End If

                ' Sub-item 1 holds the section code, and only "E" (header) fields may be moved.
                If Me.BookControl.lsvCampos.FocusedItem.SubItems(1).Text = "E" Then
                    ' A clone is added before the original is removed, because a ListViewItem
                    ' cannot belong to two lists at once.
                    Me.SelectedFieldsBookControl.lsvCampos.Items.Add(Me.BookControl.lsvCampos.FocusedItem.Clone())
                    Me.BookControl.lsvCampos.FocusedItem.Remove()
                Else
                    MessageBox.Show("Solo se permiten agregar campos de la sección de encabezado.")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("SelectSimpleButton_Click: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Returns the focused selected field to the source list. No section check is needed because
    ''' only "E" items can reach the selected list.
    ''' </summary>
    Private Sub UnselectSimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnselectSimpleButton.Click
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                If Not Me.SelectedFieldsBookControl.lsvCampos.FocusedItem Is Nothing Then
                    Me.BookControl.lsvCampos.Items.Add(Me.SelectedFieldsBookControl.lsvCampos.FocusedItem.Clone())

                    Me.SelectedFieldsBookControl.lsvCampos.FocusedItem.Remove()
                End If
            Catch ex As Exception
                Dim strMsg As String
                strMsg = String.Format("UnselectSimpleButton_Click: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(strMsg, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(strMsg)
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs when the options page is committed, after all page validations. The EventArgs offers no
    ''' cancel, so failures are only logged and shown.
    ''' </summary>
    Private Sub SelectOptionsWizardPage_PageCommit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectOptionsWizardPage.PageCommit
        If bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                Me.SetProgramMessage("Guardando la configuración actual.")


                ' Category path: the catalog book is created first when VerifyBook is False. The
                ' category book itself is always created on this path.
                If BookCaregoryComboBoxEdit.SelectedIndex = 0 Then
                    Dim CatBookBo As New CLS_ProductCategoryBAL
                    'Crear book 
                    If VerifyBook Then
                        CreateNewBookCategory(Bookname)
                    Else
                        Dim ToCreateCatalog As New CLS_Book
                        ToCreateCatalog.CreateBook(CatBookBo.GetBookStructure("Minetra"))
                        CreateNewBookCategory(Bookname)
                    End If
                End If

                Dim cfgBL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_BookTreeStructCfg
                Dim cont As Integer = 0
                ' A new configuration object is built on every commit, so a repeated commit
                ' replaces the earlier TreeCfg instead of appending fields.
                Me.TreeCfg = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo
                With Me.TreeCfg
                    If Me.SelectedFieldsBookControl.lsvCampos.Items.Count > 0 Then
                        For Each lsv As ListViewItem In Me.SelectedFieldsBookControl.lsvCampos.Items

                            Dim EntityField As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_BookTreeStructFieldInfo

                            ' Sub-item 3 holds the field name, and the item text holds the field
                            ' description shown to the user.
                            EntityField.FieldName = lsv.SubItems(3).Text.ToString
                            EntityField.FieldDescription = lsv.Text

                            .FieldCfg.Add(EntityField)

                        Next
                    End If

                    .AllowDelete = Me.AllowDeleteCheckEdit.Checked
                    .AllowAddNew = Me.AllowNewCheckEdit.Checked
                    .AllowEdit = Me.AllowEditCheckEdit.Checked
                    .AllowExportExcel = Me.AllowExportExcelCheckEdit.Checked
                    .AllowMoveTree = Me.AllowMoveCheckEdit.Checked
                    .AllowPrintPreview = Me.AllowPrintPreviewCheckEdit.Checked
                    ' CInt takes whatever the spin edit holds, even when the control was disabled
                    ' on the configuration page.
                    .AccountCaracterNumber = CInt(Me.AccountCaracterNumberSpinEdit.EditValue)
                    .BookId = CInt(Me.BookLookUpEdit.EditValue)
                    .Code = Me.CodeTextEdit.Text
                    .Title = Me.TitleTextEdit.Text
                    ' This is 0 on the tree path, or if book creation returned no positive id.
                    .BookCategoryId = CategoryBookId
                End With

                cfgBL.Save(Me.TreeCfg)

            Catch ex As Exception
                Dim strMsg As String
                strMsg = String.Format("FieldSelectionWizardPage_PageCommit: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(strMsg, "eBook", EventLogEntryType.Error, "Application")
                MessageBox.Show(strMsg)
            Finally

                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Requires at least one selected field before moving forward. Going backward is always
    ''' allowed.
    ''' </summary>
    Private Sub FieldSelectionWizardPage_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles FieldSelectionWizardPage.PageValidating
        If e.Direction = Direction.Forward Then
            If Not Me.SelectedFieldsBookControl.lsvCampos.Items.Count > 0 Then
                e.Valid = False
                e.ErrorText = "Debe seleccionar al menos un campo para visualizar en el organigrama."
            End If


        End If
    End Sub

    Private Sub SelectOptionsWizardPage_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles SelectOptionsWizardPage.PageValidating
        If e.Direction = Direction.Forward Then
            If String.IsNullOrEmpty(Me.TitleTextEdit.Text) Then
                e.Valid = False
                e.ErrorText = "Debe especificar el titulo del organigrama."
                Me.TitleTextEdit.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates an internal book named BookName from the structure returned for "Minetra", then
    ''' seeds one category record. Any failure is rethrown with only its message, so the commit
    ''' handler logs and shows it.
    ''' </summary>
    Private Sub CreateNewBookCategory(ByVal BookName As String)
        Try

            'Crear categoria por default
            Dim CategoryBusinessLogic As New CLS_ProductCategoryBAL
            Dim BookLogic As New CLS_Book
            'Se contruye la estructura
            Dim BookStructure As CLS_BookStructure = CategoryBusinessLogic.GetBookStructure("Minetra")
            BookStructure.Book.Name = BookName
            BookStructure.Book.IsInternalBook = True
            'Se crea el book en la base de datos
            Dim NewBookId As Integer = BookLogic.CreateBook(BookStructure)
            ' A non-positive id is taken as failure. In that case CategoryBookId stays unchanged
            ' and nothing is seeded.
            If NewBookId > 0 Then
                Me.CategoryBookId = NewBookId

                'Se agrega un registro
                Dim logEnt As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_ProductCategoryInfo
                With logEnt
                    .Code = "Registros Existentes 1"
                    .Description = ""
                    .IsActive = True
                    .Name = "Registros Existentes"
                    ' ParentId 0 makes this record a top-level entry in the new category book.
                    .ParentId = 0
                End With
                'Se guarda el registro

                CategoryBusinessLogic.Save(NewBookId, logEnt)

                ' Loads the book chosen in the lookup, not the new category book, and sets
                ' ParentId to 1 on every header row. Update then writes the changes back.
                Dim BookDataset As New CLS_BookDataset(CInt(Me.BookLookUpEdit.EditValue))
                If (BookDataset.HeaderTable IsNot Nothing AndAlso BookDataset.HeaderTable.Rows.Count > 0) Then
                    For Each lsv As DataRow In BookDataset.HeaderTable.Rows
                        lsv("ParentId") = 1
                    Next
                    BookDataset.Update()
                End If

            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The two check edits must be mutually exclusive. Neither or both selected makes the page
    ''' invalid, and the message is shown as information.
    ''' </summary>
    Private Sub ConfigurationWizardPage_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles ConfigurationWizardPage.PageValidating
        Try
            If TreeCheckEdit.Checked = False AndAlso CategoryCheckEdit.Checked = False Then
                e.Valid = False
                Throw New Exception("Debe seleccionar una forma de organizar su informacion.")
            End If

            If TreeCheckEdit.Checked AndAlso CategoryCheckEdit.Checked Then
                e.Valid = False
                Throw New Exception("Solo debe elegir una opcion.")
            End If
            Dim initValue As Integer = 0
            ' Tree gives combo index 1 and category gives index 0, which decides whether the book
            ' page and commit take the category path.
            If TreeCheckEdit.Checked Then
                initValue = 1
            Else
                initValue = 0
            End If
            BookCaregoryComboBoxEdit.SelectedIndex = initValue
            ' The character-number setting only applies to the tree option.
            Me.AccountCaracterNumberSpinEdit.Enabled = TreeCheckEdit.Checked
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub InitData()
        Try
            ' Column 0 of the help table supplies the value (book id) and column 1 the display
            ' text.
            Dim BookDataSource As DataTable = (New CLS_Book).GetSimpleHelpTable
            If Not BookDataSource Is Nothing Then
                Me.BookLookUpEdit.Properties.DataSource = BookDataSource
                Me.BookLookUpEdit.Properties.DisplayMember = BookDataSource.Columns.Item(1).ColumnName
                Me.BookLookUpEdit.Properties.ValueMember = BookDataSource.Columns.Item(0).ColumnName
                Me.BookLookUpEdit.Properties.BestFit()
                ' Preselects the first row. An empty table throws here, which is caught and shown,
                ' and leaves the lookup without a value.
                BookLookUpEdit.EditValue = BookDataSource.Rows(0).Item(0)
            End If

            Dim TreeCfgBL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_BookTreeStructCfg
        Catch ex As Exception
            MessageBox.Show(String.Format("InitData: {0}", ex.Message))
        End Try
    End Sub

#Region "Eventos del BookControl"

    ''' <summary>
    ''' Rebuilds both field controls for the current book. The old controls are disposed first so
    ''' that repeated visits do not pile up controls in the group panels.
    ''' </summary>
    Private Sub LoadBookFields()
        Try
            If Not Me.BookLookUpEdit.EditValue Is Nothing Then
                Me.SetProgramMessage("Obteniendo los campos del book desesado...")
                If Me.BookControl IsNot Nothing Then Me.BookControl.Dispose()
                If Me.SelectedFieldsBookControl IsNot Nothing Then Me.SelectedFieldsBookControl.Dispose()
                ' The source control is built from the book id, while the selected-fields control
                ' below is created empty.
                Me.BookControl = New BookFieldsXtraUserControl(CInt(Me.BookLookUpEdit.EditValue))
                Me.BookControl.EnableCheck = False

                Me.BookControl.Dock = DockStyle.Fill
                Me.BookFieldsGroupControl.Controls.Add(Me.BookControl)
                Me.SelectedFieldsBookControl = New BookFieldsXtraUserControl
                Me.SelectedFieldsBookControl.EnableCheck = False

                Me.SelectedFieldsBookControl.Dock = DockStyle.Fill
                Me.SelectedFieldsBookControl.GroupControl1.Text = "Campos Seleccionados"
                Me.SelectedFieldsGroupControl.Controls.Add(Me.SelectedFieldsBookControl)

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("LoadBookFields: {0}", ex.Message))
        Finally
            Me.SetProgramMessage("")
        End Try
    End Sub

#End Region

End Class
End Namespace
