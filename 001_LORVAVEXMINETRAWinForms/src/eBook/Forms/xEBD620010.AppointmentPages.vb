' Event handlers for a wizard that maps book fields onto activity, status, label, resource and
' resource-status grids, plus two date sources. When a book lookup changes, its document key is
' resolved and the matching field list is rebound. The grid format rules named "MandatorysRed" are
' then switched on or off. Page-init handlers turn the captions of dependent book selectors red
' when the activity or resource mapping uses a linked field. Page-validating handlers read those
' rule states to decide which books are required, so the book handler must run before a page is
' validated for the checks to match the current selections.
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraLayout
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraScheduler
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.Shared.PresentationLayer

Namespace eBOOK.Forms
    Partial Public Class xEBD620010

#Region "Events"


        ''' <summary>
        ''' One handler serves all seven book lookups. It finds the selected book's cve_doc by
        ''' matching des_bloq to the edit value and keeps that key in the lookup's Tag. It then
        ''' builds a field list of selected fixed fields followed by the template fields and hands
        ''' it to the field editor tied to the sender. Last, it updates the mandatory format rule
        ''' and captions for the dependent grid.
        ''' </summary>
        Private Sub BookNameLookUpEdit_EditValueChanged(sender As Object, e As EventArgs) _
            Handles StartDateBookNameLookUpEdit.EditValueChanged, EndDateBookNameLookUpEdit.EditValueChanged, AptBookNameLookUpEdit.EditValueChanged, StaBookNameLookUpEdit.EditValueChanged, LblBookNameLookUpEdit.EditValueChanged _
                , ResBookNameLookUpEdit.EditValueChanged, ResStaBookNameLookUpEdit.EditValueChanged

            Try

                Dim bookNameLookUpEdit = DirectCast(sender, DevExpress.XtraEditors.LookUpEdit)

                ' Stays empty when no book resolves, so the bound field lookup ends up with no
                ' choices.
                Dim oFieldCollection As New CLS_Template_Field_Collection

                Dim lookUpEditRowView As DataRowView = bookNameLookUpEdit.GetSelectedDataRow

                Dim tmpCveDoc As Integer = 0

                ' A failed lookup only leaves tmpCveDoc at 0; the handler still rebinds with an
                ' empty field list instead of aborting.
                Try
                    If bookNameLookUpEdit.EditValue IsNot Nothing AndAlso bookNameLookUpEdit.Properties.DataSource IsNot Nothing Then
                        Dim dtTmp = TryCast(bookNameLookUpEdit.Properties.DataSource, DataTable)
                        If dtTmp IsNot Nothing AndAlso dtTmp.Rows.Count > 0 Then
                            ' Single quotes are doubled so the DataTable.Select filter stays
                            ' valid: an edit value A'B becomes des_bloq = 'A''B'.
                            Dim dtTmpRowsResult = dtTmp.Select(String.Format("des_bloq = '{0}'", bookNameLookUpEdit.EditValue.ToString().Replace("'", "''")))

                            ' Length is used as a Boolean, so any non-zero match count passes;
                            ' when several rows match, the first row's cve_doc wins.
                            If dtTmpRowsResult IsNot Nothing AndAlso dtTmpRowsResult.Length Then
                                tmpCveDoc = Convert.ToInt32(dtTmpRowsResult(0)("cve_doc"))
                            End If

                        End If
                    End If
                Catch ex As Exception
                    'Si hubiera error no lo marcamos
                End Try

                ' Tag keeps the resolved document key, or 0 when nothing matched or the lookup
                ' failed.
                bookNameLookUpEdit.Tag = tmpCveDoc

                ' Template fields are loaded only for a positive key; otherwise oFieldCollection
                ' stays empty.
                If tmpCveDoc > 0 Then

                    Dim tmpFieldNameCollection As CLS_Template_Field_Collection
                    ' The same "E" argument is passed here and to GetFixedFields, so both lists
                    ' come from the same kind of template.
                    tmpFieldNameCollection = CLS_Template_Field_Collection.getTemplateFields(tmpCveDoc, "E")

                    Dim tmpFixedFields = BookBal.GetFixedFields("E")

                    ' Only NUM_DOC, FHA_ALTA, FHA_CAMBIO, USUARIO and ULTIMOUSR pass; Continue For
                    ' skips every other fixed field. Because they are added first, they come ahead
                    ' of the template fields in the list.
                    For Each fixedField As CLS_Template_Fields In tmpFixedFields
                        Select Case fixedField.FieldName
                            Case "NUM_DOC", "FHA_ALTA", "FHA_CAMBIO", "USUARIO", "ULTIMOUSR"
                            Case Else
                                Continue For
                        End Select
                        oFieldCollection.Add(fixedField)
                    Next

                    Dim tmpField As CLS_Template_Fields

                    For Each tmpField In tmpFieldNameCollection
                        oFieldCollection.Add(tmpField)
                    Next

                End If

                ' Equals on the sender picks which field editor and grid belong to the lookup that
                ' raised the event.
                If bookNameLookUpEdit.Equals(StartDateBookNameLookUpEdit) Then
                    ' The edit value is cleared before the source is replaced, so a field picked
                    ' from the previous book is not kept.
                    StartDateFieldNameLookUpEdit.EditValue = Nothing
                    StartDateFieldNameLookUpEdit.Properties.DataSource = oFieldCollection
                ElseIf bookNameLookUpEdit.Equals(EndDateBookNameLookUpEdit) Then
                    EndDateFieldNameLookUpEdit.EditValue = Nothing
                    EndDateFieldNameLookUpEdit.Properties.DataSource = oFieldCollection
                ElseIf bookNameLookUpEdit.Equals(AptBookNameLookUpEdit) Then
                    ' ClearMappingTable gets the grid's mapping table and the new field list
                    ' before the repository editor is given that list as its source.
                    ClearMappingTable(TryCast(AptGridControl.DataSource, DataTable), oFieldCollection)
                    AptFieldNameRepositoryItemLookUpEdit.DataSource = oFieldCollection
                ElseIf bookNameLookUpEdit.Equals(StaBookNameLookUpEdit) Then
                    ClearMappingTable(TryCast(StaGridControl.DataSource, DataTable), oFieldCollection)
                    StaFieldNameRepositoryItemLookUpEdit.DataSource = oFieldCollection
                ElseIf bookNameLookUpEdit.Equals(LblBookNameLookUpEdit) Then
                    ClearMappingTable(TryCast(LblGridControl.DataSource, DataTable), oFieldCollection)
                    LblFieldNameRepositoryItemLookUpEdit.DataSource = oFieldCollection
                ElseIf bookNameLookUpEdit.Equals(ResBookNameLookUpEdit) Then
                    ClearMappingTable(TryCast(ResGridControl.DataSource, DataTable), oFieldCollection)
                    ResFieldNameRepositoryItemLookUpEdit.DataSource = oFieldCollection
                ElseIf bookNameLookUpEdit.Equals(ResStaBookNameLookUpEdit) Then
                    ClearMappingTable(TryCast(ResStaGridControl.DataSource, DataTable), oFieldCollection)
                    ResStaFieldNameRepositoryItemLookUpEdit.DataSource = oFieldCollection
                End If

                ' Same rule name that AptWizardPage_PageValidating looks up to decide whether the
                ' status and label books are required.
                Dim formatRuleName As String = "MandatorysRed"
                ' True when no book is selected, meaning an empty or whitespace-only edit value.
                Dim mandatoryBackColorYellow As Boolean = (bookNameLookUpEdit.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(bookNameLookUpEdit.EditValue.trim))

                ' Branches on the control Name rather than the reference; each case handles the
                ' rule or captions that depend on that book.
                Select Case bookNameLookUpEdit.Name
                    Case AptBookNameLookUpEdit.Name

                        ' Clearing the activities book returns the Label and Status book captions
                        ' to plain black, undoing the red bold set in AptWizardPage_PageInit.
                        If mandatoryBackColorYellow Then
                            LblLayoutControlItemBookName.AppearanceItemCaption.ForeColor = Color.Black
                            LblLayoutControlItemBookName.AppearanceItemCaption.FontStyleDelta = FontStyle.Regular

                            StaLayoutControlItemBookName.AppearanceItemCaption.ForeColor = Color.Black
                            StaLayoutControlItemBookName.AppearanceItemCaption.FontStyleDelta = FontStyle.Regular
                        End If

                        clearRowsError(AptGridControl.DataSource)

                    Case StaBookNameLookUpEdit.Name
                        ' For status, clearing the book disables the rule only when the activity
                        ' mapping has no field for Status. If Status is mapped, the rule stays on
                        ' and validation still demands a status book. Picking a book always
                        ' enables it.
                        Dim formatRule = StaGridView.FormatRules.Find(Function(x) x.Name = formatRuleName)

                        If formatRule IsNot Nothing Then
                            If mandatoryBackColorYellow Then
                                If String.IsNullOrWhiteSpace(getFieldNameFrom(TryCast(AptGridControl.DataSource, DataTable), "Status")) Then
                                    formatRule.Enabled = False
                                    clearRowsError(StaGridControl.DataSource)
                                End If
                            Else
                                formatRule.Enabled = True
                            End If
                        End If

                    Case LblBookNameLookUpEdit.Name
                        ' Same pattern as status, keyed on whether the activity mapping fills
                        ' Label.
                        Dim formatRule = LblGridView.FormatRules.Find(Function(x) x.Name = formatRuleName)
                        If formatRule IsNot Nothing Then
                            If mandatoryBackColorYellow Then
                                If String.IsNullOrWhiteSpace(getFieldNameFrom(TryCast(AptGridControl.DataSource, DataTable), "Label")) Then
                                    formatRule.Enabled = False
                                    clearRowsError(LblGridControl.DataSource)
                                End If
                            Else
                                formatRule.Enabled = True
                            End If
                        End If
                    Case ResBookNameLookUpEdit.Name
                        ' Keyed on the activity ResourceId mapping. Disabling also resets the
                        ' resource-status caption, which ResWizardPage_PageInit may have turned
                        ' red.
                        Dim formatRule = ResGridView.FormatRules.Find(Function(x) x.Name = formatRuleName)
                        If formatRule IsNot Nothing Then
                            If mandatoryBackColorYellow Then
                                If String.IsNullOrWhiteSpace(getFieldNameFrom(TryCast(AptGridControl.DataSource, DataTable), "ResourceId")) Then
                                    formatRule.Enabled = False
                                    ResStaLayoutControlItemBookName.AppearanceItemCaption.ForeColor = Color.Black
                                    ResStaLayoutControlItemBookName.AppearanceItemCaption.FontStyleDelta = FontStyle.Regular

                                    clearRowsError(ResGridControl.DataSource)
                                End If
                            Else
                                formatRule.Enabled = True
                            End If
                        End If
                    Case ResStaBookNameLookUpEdit.Name
                        ' Resource status depends on the resource grid's StatusId mapping, not the
                        ' activity grid.
                        Dim formatRule = ResStaGridView.FormatRules.Find(Function(x) x.Name = formatRuleName)
                        If formatRule IsNot Nothing Then
                            If mandatoryBackColorYellow Then
                                If String.IsNullOrWhiteSpace(getFieldNameFrom(TryCast(ResGridControl.DataSource, DataTable), "StatusId")) Then
                                    formatRule.Enabled = False
                                    clearRowsError(ResStaGridControl.DataSource)
                                End If
                            Else
                                formatRule.Enabled = True
                            End If
                        End If
                End Select

            Catch ex As Exception
                ' Any error is shown as a warning box instead of propagating out of the event.
                MessageBox.Show(String.Format("BookNameLookUpEdit_EditValueChanged: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try

        End Sub

        ''' <summary>
        ''' The time-of-day editor is usable only while its check box is ticked.
        ''' </summary>
        Private Sub StartDateSetTimeCheckEdit_CheckedChanged(sender As Object, e As EventArgs) Handles StartDateSetTimeCheckEdit.CheckedChanged
            StartDateTimeOfDayTimeEdit.Enabled = StartDateSetTimeCheckEdit.Checked
        End Sub

        ''' <summary>
        ''' Same coupling as the start date, for the end date's time of day.
        ''' </summary>
        Private Sub EndDateSetTimeCheckEdit_CheckedChanged(sender As Object, e As EventArgs) Handles EndDateSetTimeCheckEdit.CheckedChanged
            EndDateTimeOfDayTimeEdit.Enabled = EndDateSetTimeCheckEdit.Checked
        End Sub

        ''' <summary>
        ''' Checks run only when moving forward. Each failed check focuses its control and throws.
        ''' The catch turns the message into the wizard's page error, so only the first failure is
        ''' reported and the page does not advance.
        ''' </summary>
        Private Sub GeneralWizardPage_PageValidating(sender As Object, e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles GeneralWizardPage.PageValidating

            If Not e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                Return
            End If

            Try

                If String.IsNullOrWhiteSpace(CodeTextEdit.Text) Then
                    CodeTextEdit.Focus()
                    Throw New Exception($"El campo [Clave] es obligatorio.")
                End If

                ' The trimmed code counts as a duplicate only when another configuration owns it.
                ' If the current Id is 7 and GetId returns 7, the check passes; if it returns 9,
                ' it fails; 0 means the code is unused.
                Dim tmpValidateCodeId = SchedulesConfigBal.GetId(CodeTextEdit.Text.Trim)

                If tmpValidateCodeId > 0 AndAlso Not SchedulesConfigInfo.Id = tmpValidateCodeId Then
                    CodeTextEdit.Focus()
                    Throw New Exception($"Ya existe una configuración con la clave [{CodeTextEdit.Text.Trim}].")
                End If

                If String.IsNullOrWhiteSpace(NameTextEdit.Text) Then
                    NameTextEdit.Focus()
                    Throw New Exception($"El campo [Nombre] es obligatorio.")
                End If

                ' Type index 2 means the date is read from a book record, so a book, a field and
                ' an Id greater than 0 are all required.
                Const dynamicDateType As Integer = 2

                If StartDateTypeComboBoxEdit.SelectedIndex = dynamicDateType Then

                    If StartDateBookNameLookUpEdit.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(StartDateBookNameLookUpEdit.EditValue.ToString()) Then
                        StartDateBookNameLookUpEdit.Focus()
                        Throw New Exception($"El campo [Book] es obligatorio para obtener la fecha inicial.")
                    End If

                    If StartDateFieldNameLookUpEdit.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(StartDateFieldNameLookUpEdit.EditValue.ToString()) Then
                        StartDateFieldNameLookUpEdit.Focus()
                        Throw New Exception($"El campo [Campo] es obligatorio para obtener la fecha inicial.")
                    End If

                    If StartDateIdSpinEdit.Value <= 0 Then
                        StartDateIdSpinEdit.Focus()
                        Throw New Exception($"El campo [Id] es obligatorio para obtener la fecha inicial. Debe ser un número mayor a 0.")
                    End If

                End If

                ' Same three requirements as the start date, applied when the end date type is
                ' index 2.
                If EndDateTypeComboBoxEdit.SelectedIndex = dynamicDateType Then
                    If EndDateBookNameLookUpEdit.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(EndDateBookNameLookUpEdit.EditValue.ToString()) Then
                        EndDateBookNameLookUpEdit.Focus()
                        Throw New Exception($"El campo [Book] es obligatorio para obtener la fecha final.")
                    End If

                    If EndDateFieldNameLookUpEdit.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(EndDateFieldNameLookUpEdit.EditValue.ToString()) Then
                        EndDateFieldNameLookUpEdit.Focus()
                        Throw New Exception($"El campo [Campo] es obligatorio para obtener la fecha final.")
                    End If

                    If EndDateIdSpinEdit.Value <= 0 Then
                        EndDateIdSpinEdit.Focus()
                        Throw New Exception($"El campo [Id] es obligatorio para obtener la fecha final. Debe ser un número mayor a 0.")
                    End If

                End If

                ' Index 0 marks a fixed date; the start-versus-end comparison runs only when both
                ' dates are of that type.
                Const fixedDateType As Integer = 0

                If StartDateTypeComboBoxEdit.SelectedIndex = fixedDateType AndAlso EndDateTypeComboBoxEdit.SelectedIndex = fixedDateType Then
                    ' Copies the editor values into SchedulesConfigInfo first, because the date
                    ' calculations read StartDateInfo and EndDateInfo from it.
                    GetControlsValues()
                    Dim tmpLocalDate = Now.Date
                    Dim tmpStartDate = SchedulesConfigBal.GetStartDate(tmpLocalDate, SchedulesConfigInfo.StartDateInfo)
                    Dim tmpEndDate = SchedulesConfigBal.GetEndDate(tmpLocalDate, SchedulesConfigInfo.EndDateInfo)

                    ' Only the date parts are compared, so a start and end on the same day pass,
                    ' and a start one day after the end fails.
                    If tmpStartDate.Date > tmpEndDate.Date Then
                        Throw New Exception($"La Fecha Inicial ({tmpStartDate.ToString("yyyy-MM-dd")}) no puede ser menor a la Fecha Final ({tmpEndDate.ToString("yyyy-MM-dd")})")
                    End If
                End If

                Return

            Catch ex As Exception
                ' Setting Valid to False keeps the wizard on this page and shows ErrorText with a
                ' warning icon.
                e.Valid = False
                e.ErrorText = ex.Message
                e.ErrorIconType = MessageBoxIcon.Warning
            End Try

        End Sub

        Private Sub DateFieldNameLookUpEdit_PopupFilter(sender As Object, e As PopupFilterEventArgs) Handles EndDateFieldNameLookUpEdit.PopupFilter, StartDateFieldNameLookUpEdit.PopupFilter
            Try
                ' Date field popups list only fields whose FieldType is 'FECHA'. If parsing fails,
                ' the criteria is cleared and every field is shown.
                e.Criteria = CriteriaOperator.Parse("FieldType == 'FECHA'")
            Catch ex As Exception
                e.Criteria = Nothing
                Console.WriteLine($"DateFieldNameLookUpEdit_PopupFilter: {ex.Message}")
            End Try
        End Sub

        ''' <summary>
        ''' On entering the activities page, the Label, Status and Resource book captions turn red
        ''' and bold when the activity mapping uses those fields. This signals that those books are
        ''' needed.
        ''' </summary>
        Private Sub AptWizardPage_PageInit(sender As Object, e As EventArgs) Handles AptWizardPage.PageInit
            Try
                If Not String.IsNullOrWhiteSpace(getFieldNameFrom(TryCast(AptGridControl.DataSource, DataTable), "Label")) Then
                    LblLayoutControlItemBookName.AppearanceItemCaption.ForeColor = Color.Red
                    LblLayoutControlItemBookName.AppearanceItemCaption.FontStyleDelta = FontStyle.Bold
                End If
                If Not String.IsNullOrWhiteSpace(getFieldNameFrom(TryCast(AptGridControl.DataSource, DataTable), "Status")) Then
                    StaLayoutControlItemBookName.AppearanceItemCaption.ForeColor = Color.Red
                    StaLayoutControlItemBookName.AppearanceItemCaption.FontStyleDelta = FontStyle.Bold
                End If
                If Not String.IsNullOrWhiteSpace(getFieldNameFrom(TryCast(AptGridControl.DataSource, DataTable), "ResourceId")) Then
                    ResLayoutControlItemBookName.AppearanceItemCaption.ForeColor = Color.Red
                    ResLayoutControlItemBookName.AppearanceItemCaption.FontStyleDelta = FontStyle.Bold
                End If

            Catch ex As Exception
                Console.WriteLine($"AptWizardPage_PageInit: {ex.Message}")
            End Try
        End Sub

        ''' <summary>
        ''' Forward only. Values are copied first, then the activity book and rows are checked.
        ''' Status and label books are required only while their "MandatorysRed" rule is enabled, as
        ''' set by the book handler. Required mappings are checked last, and the first thrown
        ''' message becomes the page error.
        ''' </summary>
        Private Sub AptWizardPage_PageValidating(sender As Object, e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles AptWizardPage.PageValidating
            If Not e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                Return
            End If

            Try

                GetControlsValues()

                If AptBookNameLookUpEdit.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(AptBookNameLookUpEdit.EditValue.ToString()) Then
                    ' The tab is switched before focusing so the missing control is visible to the
                    ' user.
                    AptTabbedControlGroup.SelectedTabPage = AptLayoutControlGroup
                    AptBookNameLookUpEdit.Focus()
                    Throw New Exception($"El campo [Book] es obligatorio para las Actividades.")
                End If

                validateRows(AptGridView)

                Dim statusFormatedRuleColl = StaGridView.FormatRules
                Const searchingStatusRuleName As String = "MandatorysRed"
                Dim foundStaFormatedRule = statusFormatedRuleColl.Find(Function(x) x.Name = searchingStatusRuleName)

                If foundStaFormatedRule IsNot Nothing Then

                    If foundStaFormatedRule.Enabled Then
                        ' The status book is demanded only while the rule is enabled; once a book
                        ' is present, the status rows are validated instead.
                        If StaBookNameLookUpEdit.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(StaBookNameLookUpEdit.EditValue.ToString()) Then
                            AptTabbedControlGroup.SelectedTabPage = StaLayoutControlGroup
                            StaBookNameLookUpEdit.Focus()
                            Throw New Exception($"El campo [Book] es obligatorio para los Estatus.")
                        Else
                            validateRows(StaGridView)
                        End If
                    End If
                End If

                Dim lblFormatedRuleColl = LblGridView.FormatRules

                Dim foundLblFormatedRule = lblFormatedRuleColl.Find(Function(x) x.Name = searchingStatusRuleName)

                If foundLblFormatedRule IsNot Nothing Then

                    If foundLblFormatedRule.Enabled Then
                        ' Same rule-driven requirement for the label book and its rows.
                        If LblBookNameLookUpEdit.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(LblBookNameLookUpEdit.EditValue.ToString()) Then
                            AptTabbedControlGroup.SelectedTabPage = LblLayoutControlGroup
                            LblBookNameLookUpEdit.Focus()
                            Throw New Exception($"El campo [Book] es obligatorio para las Etiquetas.")
                        Else
                            validateRows(LblGridView)
                        End If
                    End If
                End If

                ' These four activity mappings are always checked. Status and label mappings are
                ' checked below only when a book was picked for them.
                ValidateFieldMapping(AptGridControl.DataSource, "AppointmentId")
                ValidateFieldMapping(AptGridControl.DataSource, "Start")
                ValidateFieldMapping(AptGridControl.DataSource, "End")
                ValidateFieldMapping(AptGridControl.DataSource, "Subject")

                If StaBookNameLookUpEdit.EditValue IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(StaBookNameLookUpEdit.EditValue.ToString()) Then
                    ValidateFieldMapping(StaGridControl.DataSource, "Id")
                    ValidateFieldMapping(StaGridControl.DataSource, "DisplayName")
                End If

                If LblBookNameLookUpEdit.EditValue IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(LblBookNameLookUpEdit.EditValue.ToString()) Then
                    ValidateFieldMapping(LblGridControl.DataSource, "Id")
                    ValidateFieldMapping(LblGridControl.DataSource, "DisplayName")
                End If

                Return

            Catch ex As Exception
                e.Valid = False
                e.ErrorText = ex.Message
                e.ErrorIconType = MessageBoxIcon.Warning
            End Try

        End Sub

        ''' <summary>
        ''' On entering the resources page, the resource-status book caption turns red and bold when
        ''' the resource mapping fills StatusId. Errors are only written to the console.
        ''' </summary>
        Private Sub ResWizardPage_PageInit(sender As Object, e As EventArgs) Handles ResWizardPage.PageInit
            Try

                If Not String.IsNullOrWhiteSpace(getFieldNameFrom(TryCast(ResGridControl.DataSource, DataTable), "StatusId")) Then
                    ResStaLayoutControlItemBookName.AppearanceItemCaption.ForeColor = Color.Red
                    ResStaLayoutControlItemBookName.AppearanceItemCaption.FontStyleDelta = FontStyle.Bold
                End If

            Catch ex As Exception
                Console.WriteLine($"ResWizardPage_PageInit: {ex.Message}")
            End Try
        End Sub

#End Region


    End Class
End Namespace
