' Edits one integrator page: its name, description, order and type, the book and view or the
' report it points to, and the list of field relations shown in the grid. The caller sets
' IntegratorConfigInfo and optionally IntegratorPageInfo, and the first Activated event builds the
' business object and loads the controls from the page object. Add and delete work directly on the
' page's FieldsRelations list, which the grid is bound to. Save validates, copies the controls
' back into the same page object and persists it. Changing the book, page type or report empties
' the relations, but only once loading has finished.
Imports DevExpress
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Forms

Namespace eBOOK.Forms
Partial Public Class xEBC840020

#Region "Variables"
    ''' <summary>
    ''' Created in the first Activated pass and used later by FormIsValid (PageExists) and Save, so
    ''' neither works before the form has been activated.
    ''' </summary>
    Private m_IntegratorPageBal As CLS_IntegratorPage_BAL
    ''' <summary>
    ''' Stays False while FillControls assigns values to the controls, because those assignments
    ''' raise the EditValueChanged and SelectedIndexChanged handlers. Without this gate, the
    ''' relations loaded with an existing page would be wiped during loading.
    ''' </summary>
    Private clearRelations As Boolean
#End Region

#Region "Properties"
    ''' <summary>
    ''' Must be set before the form is shown when no IntegratorPageInfo is given, because its Key
    ''' becomes the new page's ConfigurationKey.
    ''' </summary>
    Public Property IntegratorConfigInfo As CLS_IntegratorConfig_Info
    ''' <summary>
    ''' When supplied, this object is edited in place: the grid binds to its FieldsRelations list,
    ''' and ReadControls writes straight into it, even if the user closes the form without saving.
    ''' </summary>
    Public Property IntegratorPageInfo As CLS_IntegratorPage_Info
#End Region

#Region "Methods"

    ''' <summary>
    ''' Activated fires every time the form regains focus, so bStart limits the loading to the first
    ''' activation.
    ''' </summary>
    Private Sub xEBC840020_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        'tag asignado para controlar que la inicializacion 
        'del formulario se ejecute una sola vez.
        If bStart = True Then
            bStart = False
            If bEnableEvents = True Then
                ' While False, the Save, Add and Delete handlers ignore clicks. The
                ' EditValueChanged and SelectedIndexChanged handlers are not gated by it and still
                ' run during loading.
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Me.Text = My.Resources.AssemblyName
                Me.FormNameBarStaticItem.Caption = Me.Name
                Try
                    m_IntegratorPageBal = New CLS_IntegratorPage_BAL
                    SetProgramMessage("Obteniendo la información para los controles...")
                    ' A new page gets a fresh object tied to the configuration key and an empty
                    ' relations list, so the grid and the Add button always have a list to work
                    ' on.
                    If IntegratorPageInfo Is Nothing Then
                        IntegratorPageInfo = New CLS_IntegratorPage_Info
                        IntegratorPageInfo.ConfigurationKey = IntegratorConfigInfo.Key
                        IntegratorPageInfo.FieldsRelations = New List(Of CLS_IntegratorPage_Info.CLS_FieldRelation_Info)
                    End If
                    FillControls()


                Catch ex As Exception
                    MessageBox.Show(String.Format("xEBC840020_Activated: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    Me.SetProgramMessage("")
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs validation, then ReadControls, then Save, in that order. The page object only receives
    ''' the control values after validation passes, and the dialog closes with OK only if Save does
    ''' not throw.
    ''' </summary>
    Private Sub SaveBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If Me.bEnableEvents = True Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Validando los datos capturados...")
                ' FormIsValid also yields False when it catches an exception, so a failed check
                ' never saves.
                If FormIsValid() Then
                    Me.SetProgramMessage("leyendo información de los controles...")
                    ReadControls()

                    SetProgramMessage("Guardando información de la página...")
                    m_IntegratorPageBal.Save(IntegratorPageInfo)
                    MessageBox.Show("Página configurada correctamente.",
                                    "Información",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("SaveBarLargeButtonItem_ItemClick: {0}", ex.Message),
                                "Información",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Exclamation)
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected book's views into the view lookup, then empties the relations. An empty
    ''' or whitespace value skips the view reload but still clears the grid.
    ''' </summary>
    Private Sub BookLookUpEdit_EditValueChanged(sender As Object, e As EventArgs) Handles BookLookUpEdit.EditValueChanged
        Try
            SetProgramMessage("Obteniendo vista del book...")
            If Not BookLookUpEdit.EditValue Is Nothing AndAlso
                Not String.IsNullOrWhiteSpace(BookLookUpEdit.EditValue.ToString) Then
                Dim bk As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                Dim oBook As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = bk.GetBook(BookLookUpEdit.EditValue)

                If Not oBook Is Nothing Then
                    'Cargar las vistas del book
                    Dim dtView As DataTable

                    ' Both the display and the value member use the second column (index 1), so
                    ' ViewKey ends up holding that column's value. The table must have at least
                    ' two columns.
                    dtView = CoreFoundation.eBook.BusinessLayer.CLS_View.GetSimpleHelpTable(oBook.Id)
                    With ViewLookUpEdit.Properties
                        .DataSource = dtView
                        .DisplayMember = dtView.Columns.Item(1).ColumnName
                        .ValueMember = dtView.Columns.Item(1).ColumnName
                    End With
                End If
            End If
            'Limpiar el grid ya que al cambiar el book seleccionado ya no hay relaciones validas
            FieldRelationsGridControlClear()

        Catch ex As Exception
            MessageBox.Show(String.Format("BookLookUpEdit_EditValueChanged: {0}", ex.Message),
                                "Información",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Exclamation)
        Finally
            Me.SetProgramMessage("")
        End Try
    End Sub

    ''' <summary>
    ''' Hides all four optional layout items first, then shows only those that fit the chosen type.
    ''' Type 1 (report) shows only the report key. Every other index, including -1 for no selection,
    ''' shows book, view and relation type.
    ''' </summary>
    Private Sub PageTypeComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PageTypeComboBoxEdit.SelectedIndexChanged
        Try
            ' BeginUpdate/EndUpdate batch the visibility changes into a single relayout.
            Me.GeneralLayoutControl.BeginUpdate()
            ReportKeyLayoutControlItem.Visibility = XtraLayout.Utils.LayoutVisibility.Never
            BookLayoutControlItem.Visibility = XtraLayout.Utils.LayoutVisibility.Never
            ViewLayoutControlItem.Visibility = XtraLayout.Utils.LayoutVisibility.Never
            RelationTypeLayoutControlItem.Visibility = XtraLayout.Utils.LayoutVisibility.Never

            Select Case PageTypeComboBoxEdit.SelectedIndex
                Case 1

                    ReportKeyLayoutControlItem.Visibility = XtraLayout.Utils.LayoutVisibility.Always

                Case Else

                    BookLayoutControlItem.Visibility = XtraLayout.Utils.LayoutVisibility.Always
                    ViewLayoutControlItem.Visibility = XtraLayout.Utils.LayoutVisibility.Always
                    RelationTypeLayoutControlItem.Visibility = XtraLayout.Utils.LayoutVisibility.Always
            End Select
            Me.GeneralLayoutControl.EndUpdate()

            'Limpiar el grid ya que al cambiar el tipo de pagina ya no hay relaciones validas
            FieldRelationsGridControlClear()
        Catch ex As Exception
            MessageBox.Show(String.Format("PageTypeComboBoxEdit_SelectedIndexChanged: {0}", ex.Message),
                            "Información",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Before opening the relation editor, it requires a book for page type 0 or a report for type
    ''' 1. Other indices skip the check. Exit Sub inside the Try still runs Finally, so the cursor
    ''' and bEnableEvents are restored.
    ''' </summary>
    Private Sub AgregarSimpleButton_Click(sender As Object, e As EventArgs) Handles AgregarSimpleButton.Click
        If Me.bEnableEvents = True Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                Select Case PageTypeComboBoxEdit.SelectedIndex
                    Case 0
                        'Validar que el book haya sido seleccionado
                        If BookLookUpEdit.EditValue Is Nothing Then
                            MessageBox.Show("Seleccione un Book.",
                                    "Información",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                            BookLookUpEdit.ShowPopup()
                            Exit Sub
                        End If
                    Case 1
                        If ReportLookUpEdit.EditValue Is Nothing Then
                            MessageBox.Show("Seleccione un Reporte.",
                                    "Información",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                            ReportLookUpEdit.ShowPopup()
                            Exit Sub
                        End If

                End Select
                Using frm As New xEBD560020
                    ' Copies the current selections into the page object first, so the relation
                    ' dialog sees the book, view or report now chosen rather than the last saved
                    ' one.
                    ReadControls()
                    frm.IntegratorConfigInfo = IntegratorConfigInfo
                    frm.IntegratorPageInfo = IntegratorPageInfo
                    If frm.ShowDialog = DialogResult.OK Then
                        ' The grid is bound to a plain List, which sends no change notifications,
                        ' so RefreshData is needed for the new row to appear.
                        IntegratorPageInfo.FieldsRelations.Add(frm.IntegratorPageRelation_Info)
                        FieldRelationsGridView.RefreshData()
                    End If
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("AgregarSimpleButton_Click: {0}", ex.Message),
                                "Información",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Exclamation)
            Finally
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub BorrarSimpleButton_Click(sender As Object, e As EventArgs) Handles BorrarSimpleButton.Click
        If Me.bEnableEvents = True Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                If MessageBox.Show("¿Borrar relación seleccionada?",
                                   "Información",
                                   MessageBoxButtons.YesNo,
                                   MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Deleting grid rows removes the items from the bound FieldsRelations list
                    ' itself.
                    FieldRelationsGridView.DeleteSelectedRows()
                    FieldRelationsGridView.RefreshData()
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("AgregarSimpleButton_Click: {0}", ex.Message),
                                "Información",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Exclamation)
            Finally
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Any change of report invalidates the existing parameter relations, subject to the same
    ''' clearRelations gate.
    ''' </summary>
    Private Sub ReportLookUpEdit_EditValueChanged(sender As Object, e As EventArgs) Handles ReportLookUpEdit.EditValueChanged
        'Limpiar el grid ya que al cambiar el tipo de pagina ya no hay relaciones validas
        FieldRelationsGridControlClear()
    End Sub

#Region "Auxiliares"
    ''' <summary>
    ''' Checks run in a fixed order, and the first failure shows a message, focuses the offending
    ''' control and returns False. Relation type 1 needs a book. The page name must not be empty.
    ''' Page type 0 needs a relation type and at least one relation. Page type 1 needs one relation
    ''' per report variable. New pages need a name not already used in the configuration.
    ''' </summary>
    Private Function FormIsValid() As Boolean
        Try
            If RelationTypeComboBoxEdit.SelectedIndex = 1 AndAlso BookLookUpEdit.EditValue Is Nothing Then
                MessageBox.Show("Debe especificar el book a relacionar.",
                            "Información",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
                BookLookUpEdit.Focus()
                Return False
            End If

            If String.IsNullOrEmpty(PageNameTextEdit.Text) Then
                MessageBox.Show("Debe especificar el nombre de la pestaña a utilizar.",
                            "Información",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
                PageNameTextEdit.Focus()
                Return False
            End If

            If PageTypeComboBoxEdit.SelectedIndex = 0 AndAlso RelationTypeComboBoxEdit.SelectedIndex < 0 Then
                MessageBox.Show("Debe especificar el tipo de relación a utilizar para este book.",
                            "Información",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
                RelationTypeComboBoxEdit.Focus()
                Return False
            End If

            ' Example: for a book page (type 0) with an empty grid, DataRowCount is 0, so
            ' validation stops here.
            If PageTypeComboBoxEdit.SelectedIndex = 0 AndAlso FieldRelationsGridView.DataRowCount <= 0 Then
                MessageBox.Show("Debe relacionar por lo menos un campo.",
                            "Información",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
                FieldRelationsGridView.Focus()
                Return False
            ElseIf PageTypeComboBoxEdit.SelectedIndex = 1 Then
                'Si es pagina de tipo reporte
                Dim repBAL As New CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL
                Dim reportKey As Integer
                Dim reportVariables As List(Of CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo)

                'Obtener reportKey
                reportKey = repBAL.GetId(ReportLookUpEdit.EditValue)
                'Obtener las variables del reporte
                reportVariables = repBAL.GetReportVariables(reportKey)

                ' The counts must match exactly. For example, a report with 3 variables fails with
                ' either 2 or 4 relations in the grid.
                If Not reportVariables.Count = FieldRelationsGridView.DataRowCount Then
                    MessageBox.Show("Se deben relacionar todos los parámetros",
                                    "Información",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)

                    Return False
                End If
            End If

            ' Only new pages (Id <= 0) are checked for a duplicate name, so an existing page keeps
            ' its own name without matching itself.
            If IntegratorPageInfo.Id <= 0 AndAlso
               m_IntegratorPageBal.PageExists(IntegratorPageInfo.ConfigurationKey, PageNameTextEdit.Text) Then
                MessageBox.Show(String.Format("Ya existe una pestaña con el nombre [{0}].", PageNameTextEdit.Text.Trim),
                            "Información",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
                PageNameTextEdit.Focus()
                Return False
            End If

            Return True
        Catch ex As Exception
            ' After the message the function ends without a Return, so it yields Boolean's
            ' default, False.
            MessageBox.Show(String.Format("FormIsValid: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Assigning page values to the controls fires their change handlers. The book assignment loads
    ''' the view list, and the page type assignment sets the layout visibility. Relations survive
    ''' because clearRelations is still False.
    ''' </summary>
    Private Sub FillControls()

        With IntegratorPageInfo
            PageNameTextEdit.Text = .Name
            PageDecriptionTextEdit.Text = .Description
            BookLookUpEdit.EditValue = .BookName
            ViewLookUpEdit.EditValue = .ViewKey
            OrderIndexSpinEdit.EditValue = .OrderIndex
            PageTypeComboBoxEdit.SelectedIndex = .PageType
            RelationTypeComboBoxEdit.SelectedIndex = .RelationType
            ReportLookUpEdit.EditValue = .ReportKey
        End With
        'Llenar grid con las posibles relaciones que tenga la pantalla
        FieldRelationsGridControl.DataSource = IntegratorPageInfo.FieldsRelations


        'Cargar books
        Dim dtBook As DataTable = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetSimpleHelpTable
        ' Display and value are both the second column, so BookName stores that column's text
        ' rather than an Id.
        With BookLookUpEdit.Properties
            .DataSource = dtBook
            .DisplayMember = dtBook.Columns.Item(1).ColumnName
            .ValueMember = dtBook.Columns.Item(1).ColumnName
        End With

        'Cargar reportes
        Dim repBal As New CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL
        Dim dtReport As DataTable = repBal.GetSimpleHelpTable
        With ReportLookUpEdit.Properties
            .DataSource = dtReport
            .DisplayMember = dtReport.Columns.Item(1).ColumnName
            .ValueMember = dtReport.Columns.Item(1).ColumnName
        End With


        ' Set last, so that only user changes made after loading clear the relations.
        clearRelations = True
    End Sub

    ''' <summary>
    ''' Copies every control back onto the page object. SelectedIndex is stored as-is, so -1 means
    ''' nothing selected. FieldsRelations is not touched here because the grid already edits that
    ''' list directly.
    ''' </summary>
    Private Sub ReadControls()
        With IntegratorPageInfo
            .Name = PageNameTextEdit.Text
            .Description = PageDecriptionTextEdit.Text
            .BookName = BookLookUpEdit.EditValue
            .ViewKey = ViewLookUpEdit.EditValue
            .OrderIndex = OrderIndexSpinEdit.EditValue
            .PageType = PageTypeComboBoxEdit.SelectedIndex
            .RelationType = RelationTypeComboBoxEdit.SelectedIndex
            .ReportKey = ReportLookUpEdit.EditValue

        End With
    End Sub

    ''' <summary>
    ''' Clears the shared list itself, which the grid and the page object both reference. Does
    ''' nothing until FillControls has completed.
    ''' </summary>
    Private Sub FieldRelationsGridControlClear()
        If clearRelations Then
            IntegratorPageInfo.FieldsRelations.Clear()
            FieldRelationsGridView.RefreshData()
        End If
    End Sub
#End Region

#End Region
End Class
End Namespace
