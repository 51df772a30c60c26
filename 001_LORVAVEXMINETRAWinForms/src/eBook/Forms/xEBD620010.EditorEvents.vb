' Event handlers for a form that configures book properties through several paired tab groups: a
' lookup for the book name, a filter button and a property grid, each with an "Apt", "Sta", "Res",
' "Lbl" or "ResSta" prefix. Loading selects the first tab of each tabbed group, and the first
' activation loads data and fills the controls. Later handlers keep the screen consistent as the
' user edits. Edits in the Apt grid mark the Sta, Lbl and Res book captions as required, and edits
' in the Res grid do the same for ResSta. Field lookups are filtered by the data type of the
' focused row, and the start and end date combos show or hide their dependent layout groups.
' Several handlers share the bEnableEvents flag so that they do not re-enter one another.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.SharedControls.Business
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessEntities
Imports LORVAVEX.EVRERA
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit.UI

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraRichEdit.Forms.Design
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.Services
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports DevExpress.XtraVerticalGrid

Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports LORVAVEX.MINETRA.WinForms.GridEX
Imports DevExpress.DataProcessing
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eFields_Info
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eBooksDefinition_Info
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eBooksFields_Info
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eSchedulesConfig_Info

Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Text
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data
Imports DevExpress.XtraGrid
Imports DevExpress.Data.Filtering

Namespace eBOOK.Forms
Partial Public Class xEBD620010


    Private Sub xEBD620010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            FormNameBarStaticItem.Caption = Me.Name

            'Async
            Task.Factory.StartNew(Sub()
                                      Console.WriteLine(Now.ToString("HH:mm:ss: fff"))
                                      Dim rc = New RichEditControl()
                                      Dim rce = New GalleryChangeTableStyleItem()
                                      Dim rce2 = New TableRowHeightControl()
                                      Console.WriteLine(Now.ToString("HH:mm:ss: fff"))
                                  End Sub)

            ' Both tabbed groups open on their first page whatever page was selected at design
            ' time.
            AptTabbedControlGroup.SelectedTabPageIndex = 0
            ResTabbedControlGroup.SelectedTabPageIndex = 0
        Catch ex As Exception
            MessageBox.Show($"xEBD620010_Load: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub xEBD620010_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus, so bStart limits the load to the first
        ' activation; it is cleared before the load, so a failed load is not retried on later
        ' activations.
        If bStart Then
            bStart = False

            Try
                ' The data must be loaded before SetControlsValues copies values into the
                ' controls.
                CargarDatos()
                SetControlsValues()
            Catch ex As Exception
                MessageBox.Show($"xEBD620010_Activated: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

        End If


    End Sub

    Private Sub FilterButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles AptFilterButtonEdit.ButtonClick, ResFilterButtonEdit.ButtonClick
        ' While bEnableEvents is False, any handler that checks it ignores events, including those
        ' raised by the Text and Tag changes made here; the Finally block restores it even when
        ' the dialog throws.
        If bEnableEvents Then
            bEnableEvents = False

            Try
                Dim filterButtonEdit = DirectCast(sender, ButtonEdit)
                If e.Button.Kind = ButtonPredefines.Ellipsis Then
                    ' The template id is read from the Tag of the book lookup paired with the
                    ' clicked filter edit; it stays 0 when that Tag is missing, not numeric or not
                    ' positive, and then no dialog opens.
                    Dim bookTemplateId As Integer = 0

                    If filterButtonEdit.Equals(AptFilterButtonEdit) Then
                        If AptBookNameLookUpEdit.Tag IsNot Nothing AndAlso IsNumeric(AptBookNameLookUpEdit.Tag) AndAlso AptBookNameLookUpEdit.Tag > 0 Then bookTemplateId = AptBookNameLookUpEdit.Tag
                    ElseIf filterButtonEdit.Equals(ResFilterButtonEdit) Then
                        If ResBookNameLookUpEdit.Tag IsNot Nothing AndAlso IsNumeric(ResBookNameLookUpEdit.Tag) AndAlso ResBookNameLookUpEdit.Tag > 0 Then bookTemplateId = ResBookNameLookUpEdit.Tag
                    End If

                    If bookTemplateId > 0 Then
                        Using filterDialog As New xEBC440013()
                            With filterDialog
                                .AllowVariableFilters = True
                                .Template = bookTemplateId
                                .ShowSelectionPanel = True

                                ' Cancelling the dialog, or confirming it with no filter selected,
                                ' leaves the current filter text and Tag unchanged.
                                If filterDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                                    If filterDialog.SelectedFilter IsNot Nothing Then
                                        filterButtonEdit.Text = .SelectedFilter.FilterDescription
                                        ' The Tag holds the chosen FilterId, and the Text holds
                                        ' only its description for display.
                                        filterButtonEdit.Tag = .SelectedFilter.FilterId
                                    End If
                                End If
                            End With
                        End Using
                    End If
                ElseIf e.Button.Kind = ButtonPredefines.Delete Then
                    ' Delete resets the edit to the same state as "no filter": empty text and a
                    ' Tag of 0.
                    filterButtonEdit.Text = String.Empty
                    filterButtonEdit.Tag = 0
                End If
            Catch ex As Exception
                MessageBox.Show($"FilterButtonEdit_ButtonClick: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub FieldNameRepositoryItemLookUpEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles AptFieldNameRepositoryItemLookUpEdit.ButtonClick, StaFieldNameRepositoryItemLookUpEdit.ButtonClick, ResFieldNameRepositoryItemLookUpEdit.ButtonClick, LblFieldNameRepositoryItemLookUpEdit.ButtonClick, ResStaFieldNameRepositoryItemLookUpEdit.ButtonClick
        Try
            ' Only the Delete button is handled here; the other buttons keep their default lookup
            ' behaviour.
            If e.Button.Kind = ButtonPredefines.Delete Then
                Dim fieldLookUpEdit = DirectCast(sender, LookUpEdit)

                fieldLookUpEdit.EditValue = Nothing
                ' Text is cleared as well as EditValue so the editor does not keep showing the old
                ' display text.
                fieldLookUpEdit.Text = String.Empty
            End If
        Catch ex As Exception
            MessageBox.Show($"FieldNameRepositoryItemLookUpEdit_ButtonClick: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub BookNameLookUpEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles AptBookNameLookUpEdit.ButtonClick, StaBookNameLookUpEdit.ButtonClick, ResBookNameLookUpEdit.ButtonClick, LblBookNameLookUpEdit.ButtonClick, ResStaBookNameLookUpEdit.ButtonClick
        Try
            If e.Button.Kind = ButtonPredefines.Delete Then
                Dim bookLookUpEdit = DirectCast(sender, LookUpEdit)

                bookLookUpEdit.EditValue = Nothing
            End If
        Catch ex As Exception
            MessageBox.Show($"BookNameLookUpEdit_ButtonClick: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub GridView_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles AptGridView.CellValueChanged, StaGridView.CellValueChanged, ResGridView.CellValueChanged, LblGridView.CellValueChanged, ResStaGridView.CellValueChanged
        Try
            Dim view = TryCast(sender, GridView)
            ' A value that is Nothing or only whitespace counts as empty; this one flag drives
            ' both the caption style and the rule state below.
            Dim isEmpty As Boolean = e.Value Is Nothing OrElse String.IsNullOrWhiteSpace(e.Value.ToString.Trim)

            If view IsNot Nothing Then
                ' The sender is matched by Name, so each grid view needs a distinct Name for the
                ' right case to run.
                Select Case view.Name
                    Case AptGridView.Name
                        Dim row As DataRow = AptGridView.GetDataRow(e.RowHandle)
                        ' Any error set earlier on the edited row is cleared as soon as the user
                        ' changes one of its cells.
                        row.ClearErrors()

                        ' In the Apt grid, each row stands for one property, and the row's
                        ' PropertyName decides which related tab to mark as required: Status for
                        ' Sta, Label for Lbl and ResourceId for Res.
                        If row.Item("PropertyName") = "Status" Then
                            'Etiqueta
                            StaLayoutControlItemBookName.AppearanceItemCaption.ForeColor = If(isEmpty, Color.Black, Color.Red)
                            StaLayoutControlItemBookName.AppearanceItemCaption.FontStyleDelta = If(isEmpty, FontStyle.Regular, FontStyle.Bold)

                            'RequerirNombre
                            Dim formatRule = StaGridView.FormatRules.Find(Function(x As GridFormatRule) x.Name = "MandatorysRed")
                            ' The MandatorysRed rule stays on while either the property has a
                            ' value or a book is chosen in the related lookup. For example, an
                            ' empty Status value with no Sta book leaves the rule off and the
                            ' caption black and regular.
                            If formatRule IsNot Nothing Then formatRule.Enabled = Not isEmpty OrElse Not String.IsNullOrWhiteSpace(StaBookNameLookUpEdit.EditValue)
                        ElseIf row.Item("PropertyName") = "Label" Then
                            'Etiqueta
                            LblLayoutControlItemBookName.AppearanceItemCaption.ForeColor = If(isEmpty, Color.Black, Color.Red)
                            LblLayoutControlItemBookName.AppearanceItemCaption.FontStyleDelta = If(isEmpty, FontStyle.Regular, FontStyle.Bold)

                            'RequerirNombre
                            Dim formatRule = LblGridView.FormatRules.Find(Function(x As GridFormatRule) x.Name = "MandatorysRed")
                            If formatRule IsNot Nothing Then formatRule.Enabled = Not isEmpty OrElse Not String.IsNullOrWhiteSpace(LblBookNameLookUpEdit.EditValue)
                        ElseIf row.Item("PropertyName") = "ResourceId" Then
                            'Etiqueta
                            ResLayoutControlItemBookName.AppearanceItemCaption.ForeColor = If(isEmpty, Color.Black, Color.Red)
                            ResLayoutControlItemBookName.AppearanceItemCaption.FontStyleDelta = If(isEmpty, FontStyle.Regular, FontStyle.Bold)

                            'RequerirNombre
                            Dim formatRule = ResGridView.FormatRules.Find(Function(x As GridFormatRule) x.Name = "MandatorysRed")
                            If formatRule IsNot Nothing Then formatRule.Enabled = Not isEmpty OrElse Not String.IsNullOrWhiteSpace(ResBookNameLookUpEdit.EditValue)
                        End If
                    Case StaGridView.Name
                        Dim row As DataRow = StaGridView.GetDataRow(e.RowHandle)
                        row.ClearErrors()
                    Case LblGridView.Name
                        Dim row As DataRow = LblGridView.GetDataRow(e.RowHandle)
                        row.ClearErrors()
                    Case ResGridView.Name
                        Dim row As DataRow = ResGridView.GetDataRow(e.RowHandle)
                        row.ClearErrors()

                        ' In the Res grid, a StatusId value marks the ResSta book in the same way
                        ' that Status marks the Sta book.
                        If row.Item("PropertyName") = "StatusId" Then
                            'Etiqueta
                            ResStaLayoutControlItemBookName.AppearanceItemCaption.ForeColor = If(isEmpty, Color.Black, Color.Red)
                            ResStaLayoutControlItemBookName.AppearanceItemCaption.FontStyleDelta = If(isEmpty, FontStyle.Regular, FontStyle.Bold)

                            'RequerirNombre
                            Dim formatRule = ResStaGridView.FormatRules.Find(Function(x As GridFormatRule) x.Name = "MandatorysRed")
                            If formatRule IsNot Nothing Then formatRule.Enabled = Not isEmpty OrElse Not String.IsNullOrWhiteSpace(ResStaBookNameLookUpEdit.EditValue)
                        End If

                    Case ResStaGridView.Name
                        Dim row As DataRow = ResStaGridView.GetDataRow(e.RowHandle)
                        row.ClearErrors()
                End Select
            End If
        Catch ex As Exception
            ' Errors are only written to the console here, so a failed edit does not interrupt the
            ' user with a message box.
            Console.WriteLine($"GridView_CellValueChanged: {ex.Message}")
        End Try
    End Sub

    Private Sub RepositoryItemLookUpEdit_PopupFilter(sender As Object, e As PopupFilterEventArgs) Handles AptFieldNameRepositoryItemLookUpEdit.PopupFilter, StaFieldNameRepositoryItemLookUpEdit.PopupFilter, ResFieldNameRepositoryItemLookUpEdit.PopupFilter, LblFieldNameRepositoryItemLookUpEdit.PopupFilter, ResStaFieldNameRepositoryItemLookUpEdit.PopupFilter
        Try
            Dim fieldLookUpEdit = TryCast(sender, LookUpEdit)

            ' The sender is the grid's in-place editor; its parent GridControl and that control's
            ' first view give the row being edited.
            If fieldLookUpEdit Is Nothing Then Exit Sub

            Dim parentGridControl = TryCast(fieldLookUpEdit.Parent, GridControl)

            If parentGridControl Is Nothing Then Exit Sub

            Dim parentGridView = TryCast(parentGridControl.Views(0), GridView)

            If parentGridView Is Nothing Then Exit Sub

            Dim focusedRow As DataRow = parentGridView.GetFocusedDataRow()

            ' Grids whose tables have no FieldType column keep the lookup list unfiltered.
            If Not focusedRow.Table.Columns.Contains("FieldType") Then Exit Sub

            ' FieldType holds a System.Type, and the match uses its Name. For example, an Integer
            ' column has the type name "Int32", which gives "FieldType == 'NUMERO'". A Long
            ' ("Int64") or Decimal column matches no case and leaves the criteria string empty.
            Dim fieldType = CType(focusedRow("FieldType"), Type)
            Dim strCriteria As String = ""

            Select Case fieldType.Name
                Case GetType(Date).Name : strCriteria = "FieldType == 'FECHA'"
                Case GetType(Integer).Name : strCriteria = "FieldType == 'NUMERO'"
                Case GetType(Boolean).Name : strCriteria = "FieldType == 'SINO'"
                Case GetType(String).Name : strCriteria = "FieldType == 'TEXTO'"
            End Select

            e.Criteria = CriteriaOperator.Parse(strCriteria)
        Catch ex As Exception
            ' On failure the criteria is set to Nothing, so the popup is not filtered by a partly
            ' built condition.
            e.Criteria = Nothing
            Console.WriteLine($"RepositoryItemLookUpEdit_PopupFilter: {ex.Message}")
        End Try
    End Sub

    Private Sub TipoComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles StartDateTypeComboBoxEdit.SelectedIndexChanged, EndDateTypeComboBoxEdit.SelectedIndexChanged
        Try
            Dim typeComboBoxEdit = DirectCast(sender, ComboBoxEdit)
            Dim bookLayoutControlGroup As LayoutControlGroup = Nothing
            Dim intervalLayoutControlGroup As LayoutControlGroup = Nothing

            ' The same handler serves the start and end date combos; each combo is paired with its
            ' own book group and interval group.
            If typeComboBoxEdit.Equals(StartDateTypeComboBoxEdit) Then
                bookLayoutControlGroup = Me.StartDateBookLayoutControlGroup
                intervalLayoutControlGroup = Me.StartDateIntervalLayoutControlGroup
            ElseIf typeComboBoxEdit.Equals(EndDateTypeComboBoxEdit) Then
                bookLayoutControlGroup = Me.EndDateBookLayoutControlGroup
                intervalLayoutControlGroup = Me.EndDateIntervalLayoutControlGroup
            End If

            If bookLayoutControlGroup Is Nothing OrElse intervalLayoutControlGroup Is Nothing Then Exit Sub

            ' Layout updates are suspended so that hiding and showing the groups redraws only
            ' once.
            LayoutControl1.BeginUpdate()

            ' Both groups are hidden first, so index 1 and any other unmatched index leave neither
            ' group visible.
            bookLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            intervalLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

            Select Case typeComboBoxEdit.SelectedIndex
                ' Index 0 shows only the interval group and index 2 shows only the book group; the
                ' two are never visible together.
                Case 0 'Propiedad
                    intervalLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Case 2 'Libro
                    bookLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            End Select

            LayoutControl1.EndUpdate()
        Catch ex As Exception
            MessageBox.Show($"TipoComboBoxEdit_SelectedIndexChanged: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub IntervalTypeComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles StartDateIntervalTypeComboBoxEdit.SelectedIndexChanged, EndDateIntervalTypeComboBoxEdit.SelectedIndexChanged
        Try
            Dim intervalComboBoxEdit = DirectCast(sender, ComboBoxEdit)
            Dim dateLayoutItem As LayoutControlItem = Nothing
            Dim valueLayoutItem As LayoutControlItem = Nothing

            ' Each interval combo drives its own date item and value item, in the same pairing as
            ' the type combos above.
            If intervalComboBoxEdit.Equals(StartDateIntervalTypeComboBoxEdit) Then
                dateLayoutItem = StartDateLayoutControlItem
                valueLayoutItem = StartDateIntervalValueLayoutControlItem
            ElseIf intervalComboBoxEdit.Equals(EndDateIntervalTypeComboBoxEdit) Then
                dateLayoutItem = EndDateLayoutControlItem
                valueLayoutItem = EndDateIntervalValueLayoutControlItem
            End If

            If dateLayoutItem Is Nothing OrElse valueLayoutItem Is Nothing Then Exit Sub

            LayoutControl1.BeginUpdate()

            ' Both items are hidden first, so index 0 and any index above 5 leave neither item
            ' visible.
            dateLayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            valueLayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

            Select Case intervalComboBoxEdit.SelectedIndex
                Case 1 'FechaEspecifica
                    ' Index 1 asks for a specific date, so only the date editor is shown.
                    dateLayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Case 2, 3, 4, 5 'AntesDe, DespuesDe, DiasAntesDe, DiasDepuesDe
                    ' The combo index is cast directly to eIntervalType, which relies on the
                    ' enum's values matching the combo's item order. For example, index 4 becomes
                    ' the enum member with value 4, and that member's description becomes the
                    ' caption of the value field.
                    Dim value As eIntervalType = intervalComboBoxEdit.SelectedIndex
                    valueLayoutItem.Text = Funciones.GetEnumDescription(value)
                    valueLayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            End Select

            ' EndUpdate applies the visibility and caption changes together in one layout pass.
            LayoutControl1.EndUpdate()
        Catch ex As Exception
            MessageBox.Show($"IntervalTypeComboBoxEdit_SelectedIndexChanged: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
End Namespace
