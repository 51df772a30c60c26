' Moves a schedule configuration held in SchedulesConfigInfo into the form's editors and back, and
' validates the field mappings it contains. SetControlsValues fills the editors and uses
' GetMappingTable to turn each mapping object into a DataTable with one row per property, which
' becomes a grid's DataSource. GetControlsValues reads the editors back, and SetMappingValues
' copies each row's FieldName into the matching property by reflection. Between those two calls
' the grid tables are the working copy, so ClearMappingTable, validateRows, clearRowsError and
' getFieldNameFrom all act on them. FillSchedulerControl separately loads three sample resources
' into the scheduler storage.
Imports DevExpress.XtraEditors
Imports System.Reflection
Imports DevExpress.XtraGrid

Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.Workflows.Intervention
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraLayout
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Forms

Namespace eBOOK.Forms
    Partial Public Class xEBD620010


#Region "Variables Locales"

#End Region


#Region "Auxiliar Form"


        ''' <summary>
        ''' Copies every field of SchedulesConfigInfo into its editor, so SchedulesConfigInfo must
        ''' be set before the call. Any failure, including one from GetMappingTable, surfaces as a
        ''' single exception whose message starts with "BindingField:".
        ''' </summary>
        Private Sub SetControlsValues()
            Try
                With SchedulesConfigInfo
                    CodeTextEdit.Text = .Code
                    NameTextEdit.Text = .Name
                    DescriptionTextEdit.Text = .Description


                    'Patch para asignar el valor al campo out of interval
                    OutOfIntervalCheckEdit.Checked = .OutOfInterval

                    ' One variable serves both filter lookups; the resource branch overwrites it,
                    ' so no state passes between the two.
                    Dim oFilter As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters = Nothing
                    ' An id of zero or less means no filter, and the button edit's Tag and Text
                    ' keep whatever they held before.
                    If .AppointmentFilterId > 0 Then
                        oFilter = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters(.AppointmentFilterId)
                        If oFilter IsNot Nothing Then
                            ' The loaded filter must itself report a positive FilterId before the
                            ' editor changes. Tag keeps the id for GetControlsValues to read back,
                            ' while Text shows only the description.
                            If oFilter.FilterId > 0 Then
                                AptFilterButtonEdit.Tag = oFilter.FilterId
                                AptFilterButtonEdit.Text = oFilter.FilterDescription
                            End If
                        End If
                    End If

                    If .ResourceFilterId > 0 Then
                        oFilter = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters(.ResourceFilterId)
                        If oFilter IsNot Nothing Then
                            If oFilter.FilterId > 0 Then
                                ResFilterButtonEdit.Tag = oFilter.FilterId
                                ResFilterButtonEdit.Text = oFilter.FilterDescription
                            End If
                        End If
                    End If


                    'Patch para convertir los datos de la hora
                    If Not String.IsNullOrWhiteSpace(.AptStartDateTimeOfDay) Then
                        Try
                            ' TimeSpan.Parse reads strings such as "14:05:00", the HH:mm:ss form
                            ' that GetControlsValues writes. Only Hours, Minutes and Seconds are
                            ' placed on a fixed 1900-01-01 date, so a days part is dropped:
                            ' "1.14:05:00" shows as 14:05:00.
                            Dim tsAptStartDateTime As TimeSpan = TimeSpan.Parse(.AptStartDateTimeOfDay)
                            StartDateTimeOfDayTimeEdit.Time = New DateTime(1900, 1, 1, tsAptStartDateTime.Hours, tsAptStartDateTime.Minutes, tsAptStartDateTime.Seconds)
                            StartDateSetTimeCheckEdit.Checked = True
                        Catch ex As Exception
                            ' A string that fails to parse is only written to the console; the
                            ' set-time check box keeps its state and loading goes on.
                            Console.WriteLine(ex.Message)
                        End Try
                    End If
                    ' Same parsing as the start time, applied to the end time and its check box.
                    If Not String.IsNullOrWhiteSpace(.AptEndDateTimeOfDay) Then
                        Try
                            Dim tsAptEndDateTime As TimeSpan = TimeSpan.Parse(.AptEndDateTimeOfDay)
                            EndDateTimeOfDayTimeEdit.Time = New DateTime(1900, 1, 1, tsAptEndDateTime.Hours, tsAptEndDateTime.Minutes, tsAptEndDateTime.Seconds)
                            EndDateSetTimeCheckEdit.Checked = True
                        Catch ex As Exception
                            Console.WriteLine(ex.Message)
                        End Try
                    End If


                    With .StartDateInfo
                        ' The combo index is taken straight from Type, so the item order in the
                        ' combo box must follow that value's numbering; IntervalType is handled
                        ' the same way.
                        StartDateTypeComboBoxEdit.SelectedIndex = .Type
                        StartDateDateEdit.DateTime = .StartDate
                        StartDateBookNameLookUpEdit.EditValue = .BookName
                        StartDateFieldNameLookUpEdit.EditValue = .FieldName
                        StartDateIdSpinEdit.Value = .DocumentNumber
                        StartDateIntervalTypeComboBoxEdit.SelectedIndex = .IntervalType
                        StartDateIntervalValueSpinEdit.Value = .IntervalValue
                        StartDateExcludeCheckEdit.Checked = .Exclude
                    End With


                    With .EndDateInfo
                        EndDateTypeComboBoxEdit.SelectedIndex = .Type
                        ' The end date is read from AptEndDate, and GetControlsValues writes it
                        ' back to that same member.
                        EndDateDateEdit.DateTime = .AptEndDate
                        EndDateBookNameLookUpEdit.EditValue = .BookName
                        EndDateFieldNameLookUpEdit.EditValue = .FieldName
                        EndDateIdSpinEdit.Value = .DocumentNumber
                        EndDateIntervalTypeComboBoxEdit.SelectedIndex = .IntervalType
                        EndDateIntervalValueSpinEdit.Value = .IntervalValue
                        EndDateExcludeCheckEdit.Checked = .Exclude

                    End With


                    ' Each grid gets a new table built by GetMappingTable; these tables are what
                    ' the user edits and what GetControlsValues later passes to SetMappingValues.
                    AptGridControl.DataSource = GetMappingTable(.AppointmentMapping)
                    StaGridControl.DataSource = GetMappingTable(.AppointmentStatusMapping)
                    LblGridControl.DataSource = GetMappingTable(.AppointmentLabelMapping)
                    ResGridControl.DataSource = GetMappingTable(.ResourceMapping)
                    ResStaGridControl.DataSource = GetMappingTable(.ResourceStatusMapping)

                    AptBookNameLookUpEdit.EditValue = .AppointmentDataSource
                    StaBookNameLookUpEdit.EditValue = .AppointmentStatusDataSource
                    LblBookNameLookUpEdit.EditValue = .AppointmentLabelDataSource
                    ResBookNameLookUpEdit.EditValue = .ResourceDataSource
                    ResStaBookNameLookUpEdit.EditValue = .ResourceStatusDataSource
                End With

            Catch ex As Exception
                ' Only the message text of the caught exception is carried into the new one, after
                ' the "BindingField:" prefix.
                Throw New Exception(String.Format("BindingField: {0}", ex.Message))
            End Try


        End Sub


        ''' <summary>
        ''' Reverses SetControlsValues. The grids must still hold the DataTables made by
        ''' GetMappingTable, because TryCast gives Nothing for anything else and SetMappingValues
        ''' then fails.
        ''' </summary>
        Private Sub GetControlsValues()
            Try
                With SchedulesConfigInfo
                    .Code = CodeTextEdit.Text
                    .Name = NameTextEdit.Text
                    .Description = DescriptionTextEdit.Text

                    'Patch para asignar el valor al campo out of interval
                    .OutOfInterval = OutOfIntervalCheckEdit.Checked

                    'Patch para convertir los datos a HH:mm:ss
                    .AptStartDateTimeOfDay = String.Empty
                    ' Both time strings are blanked first, so an unchecked set-time box clears a
                    ' previously stored time instead of leaving it in place.
                    .AptEndDateTimeOfDay = String.Empty
                    ' "HH:mm:ss" uses the 24-hour clock, so 2:05 pm is stored as "14:05:00", which
                    ' TimeSpan.Parse in SetControlsValues reads back.
                    If StartDateSetTimeCheckEdit.Checked Then .AptStartDateTimeOfDay = StartDateTimeOfDayTimeEdit.Time.ToString("HH:mm:ss")
                    If EndDateSetTimeCheckEdit.Checked Then .AptEndDateTimeOfDay = EndDateTimeOfDayTimeEdit.Time.ToString("HH:mm:ss")

                    'Filter Id
                    If AptFilterButtonEdit.Tag IsNot Nothing AndAlso IsNumeric(AptFilterButtonEdit.Tag) AndAlso AptFilterButtonEdit.Tag > 0 Then
                        ' Reached only when the Tag is set, numeric and positive, as
                        ' SetControlsValues leaves it after loading a filter.
                        .AppointmentFilterId = AptFilterButtonEdit.Tag
                    Else
                        ' A missing, non-numeric or non-positive Tag stores 0, which
                        ' SetControlsValues treats as no filter.
                        .AppointmentFilterId = 0
                    End If

                    ' Same rule as the appointment filter, applied to the resource filter's Tag.
                    If ResFilterButtonEdit.Tag IsNot Nothing AndAlso IsNumeric(ResFilterButtonEdit.Tag) AndAlso ResFilterButtonEdit.Tag > 0 Then
                        .ResourceFilterId = ResFilterButtonEdit.Tag
                    Else
                        .ResourceFilterId = 0
                    End If


                    With .StartDateInfo
                        .Type = StartDateTypeComboBoxEdit.SelectedIndex
                        .StartDate = StartDateDateEdit.DateTime
                        .BookName = StartDateBookNameLookUpEdit.EditValue
                        .FieldName = StartDateFieldNameLookUpEdit.EditValue
                        .DocumentNumber = StartDateIdSpinEdit.Value
                        .IntervalType = StartDateIntervalTypeComboBoxEdit.SelectedIndex
                        .IntervalValue = StartDateIntervalValueSpinEdit.Value
                        .Exclude = StartDateExcludeCheckEdit.Checked
                    End With

                    With .EndDateInfo
                        .Type = EndDateTypeComboBoxEdit.SelectedIndex
                        .AptEndDate = EndDateDateEdit.DateTime
                        .BookName = EndDateBookNameLookUpEdit.EditValue
                        .FieldName = EndDateFieldNameLookUpEdit.EditValue
                        .DocumentNumber = EndDateIdSpinEdit.Value
                        .IntervalType = EndDateIntervalTypeComboBoxEdit.SelectedIndex
                        .IntervalValue = EndDateIntervalValueSpinEdit.Value
                        .Exclude = EndDateExcludeCheckEdit.Checked
                    End With


                    ' Each mapping object receives the FieldName values edited in its grid.
                    ' Properties that GetMappingTable skipped, those ending in BookName, have no
                    ' row and keep their current value.
                    SetMappingValues(.AppointmentMapping, TryCast(AptGridControl.DataSource, System.Data.DataTable))
                    SetMappingValues(.AppointmentStatusMapping, TryCast(StaGridControl.DataSource, System.Data.DataTable))
                    SetMappingValues(.AppointmentLabelMapping, TryCast(LblGridControl.DataSource, System.Data.DataTable))
                    SetMappingValues(.ResourceMapping, TryCast(ResGridControl.DataSource, System.Data.DataTable))
                    SetMappingValues(.ResourceStatusMapping, TryCast(ResStaGridControl.DataSource, System.Data.DataTable))

                    .AppointmentDataSource = AptBookNameLookUpEdit.EditValue
                    .AppointmentStatusDataSource = StaBookNameLookUpEdit.EditValue
                    .AppointmentLabelDataSource = LblBookNameLookUpEdit.EditValue
                    .ResourceDataSource = ResBookNameLookUpEdit.EditValue
                    .ResourceStatusDataSource = ResStaBookNameLookUpEdit.EditValue

                End With

            Catch ex As Exception
                Throw New Exception(String.Format("BindingField: {0}", ex.Message))
            End Try

        End Sub


        ''' <summary>
        ''' Builds a grid table for a mapping object by reflection, with one row for each public
        ''' property except those whose name ends in "BookName" in any letter case. For example, a
        ''' property Subject with no attributes gives the row ("Subject", "Subject", its current
        ''' value, False, System.Object).
        ''' </summary>
        Private Function GetMappingTable(ByVal obj As Object) As System.Data.DataTable
            Try
                Dim oTable As New DataTable
                Dim ListOfProperties() As PropertyInfo = obj.GetType.GetProperties
                With oTable
                    ' The captions become the Spanish grid headers. PropertyName is the key that
                    ' SetMappingValues, getFieldNameFrom, ValidateFieldMapping and the BookName
                    ' skip all rely on.
                    .Columns.Add("PropertyName", GetType(String)).Caption = "Propiedad"
                    .Columns.Add("DisplayName", GetType(String)).Caption = "Campo requerido"
                    .Columns.Add("FieldName", GetType(String)).Caption = "Campo relacionado"
                    .Columns.Add("Mandatory", GetType(Boolean)).Caption = "Obligatorio"
                    .Columns.Add("FieldType", GetType(Object)).Caption = "Tipo"
                End With

                For Each pro As PropertyInfo In ListOfProperties
                    If pro.Name.EndsWith("BookName", StringComparison.OrdinalIgnoreCase) Then
                        Continue For
                    End If


                    With pro
                        Dim DisplayName As ComponentModel.DisplayNameAttribute() = .GetCustomAttributes(GetType(ComponentModel.DisplayNameAttribute), False)
                        ' Without a DisplayNameAttribute, the property name itself is used as the
                        ' label.
                        Dim vDisplayName As String = If(DisplayName.Length > 0, DisplayName(0).DisplayName, .Name)

                        ' Mandatory and FieldType are attributes nested in
                        ' CLS_eSchedulesConfig_Info; a property without them gets False and
                        ' System.Object.
                        Dim Mandatory As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eSchedulesConfig_Info.Mandatory() = .GetCustomAttributes(GetType(CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eSchedulesConfig_Info.Mandatory), False)
                        Dim vMandatory As Boolean = If(Mandatory.Length > 0, Mandatory(0).Value, False)

                        Dim FieldType As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eSchedulesConfig_Info.FieldType() = .GetCustomAttributes(GetType(CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eSchedulesConfig_Info.FieldType), False)
                        Dim vFieldType As System.Type = If(FieldType.Length > 0, FieldType(0).Value, GetType(System.Object))

                        ' GetValue is called without index arguments, so each property is read as
                        ' a plain value, and that value fills FieldName.
                        oTable.Rows.Add(.Name, vDisplayName, .GetValue(obj, Nothing), vMandatory, vFieldType)
                    End With
                Next

                Return oTable
            Catch ex As Exception
                Throw New Exception(String.Format("GetMappingTable: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Writes each row's FieldName back into the property of the same name as a string. A
        ''' DBNull cell becomes an empty string through ToString, and a property with no matching
        ''' row is left unchanged.
        ''' </summary>
        Private Sub SetMappingValues(ByVal obj As Object, ByVal dt As DataTable)
            Try

                Dim ListOfProperties() As PropertyInfo = obj.GetType.GetProperties

                For Each pro As PropertyInfo In ListOfProperties
                    ' The property name is placed in single quotes inside a DataTable filter
                    ' expression, and only the first matching row is used.
                    Dim drs() As DataRow = dt.Select(String.Format("PropertyName = '{0}'", pro.Name))
                    If drs IsNot Nothing AndAlso drs.Length > 0 Then
                        Dim vFieldName As String = drs(0).Item("FieldName").ToString()
                        pro.SetValue(obj, vFieldName, Nothing)
                    End If
                Next

            Catch ex As Exception
                Throw New Exception(String.Format("SetMappingValues: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Blanks FieldName in each row whose field HeaderFields.GetField does not find with the
        ''' "E"c argument. When HeaderFields is Nothing, every row is blanked, and a Nothing or
        ''' empty table is left as it is.
        ''' </summary>
        Private Sub ClearMappingTable(ByVal dt As Data.DataTable, ByVal HeaderFields As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection)
            Try
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    ' Rows are only changed here, never added or removed, so editing them while
                    ' enumerating dt.Rows is allowed.
                    For Each dr As DataRow In dt.Rows
                        If HeaderFields Is Nothing OrElse HeaderFields.GetField(dr("FieldName").ToString(), "E"c) Is Nothing Then
                            dr("FieldName") = String.Empty
                        End If
                    Next
                End If


            Catch ex As Exception
                Throw New Exception(String.Format("ClearMappingTable: {0}", ex.Message))
            End Try
        End Sub

        Private Sub ValidateFieldMapping(ByVal DataSource As Object, ByVal FieldName As String)
            ' DataSource must be a mapping DataTable; otherwise TryCast gives Nothing and the
            ' Select call below fails with a NullReferenceException.
            Dim oTable = TryCast(DataSource, System.Data.DataTable)

            ' It throws when no row has the given PropertyName, or when that row's FieldName is
            ' blank, naming the field by its DisplayName; unlike the helpers above, it does not
            ' wrap the exception.
            Dim drs() As DataRow = oTable.Select(String.Format("PropertyName = '{0}'", FieldName))
            If drs Is Nothing OrElse drs.Length <= 0 Then
                Throw New Exception(String.Format("No se encontró el campo [{0}] para mapear.", FieldName))

            End If

            If String.IsNullOrWhiteSpace(drs(0).Item("FieldName").ToString()) Then
                Throw New Exception(String.Format("El campo [{0}] es obligatorio", drs(0).Item("DisplayName").ToString))
            End If
        End Sub

#End Region


        Private Sub FillSchedulerControl()
            ' Three sample resources are stored, with ids 1 to 3 and every caption "Ejemplo1".
            Dim tb As New System.Data.DataTable

            ' Columns added without a type are String columns, so the ids are stored as "1", "2"
            ' and "3".
            tb.Columns.Add("Id")
            tb.Columns.Add("Caption")
            tb.Rows.Add(1, "Ejemplo1")
            tb.Rows.Add(2, "Ejemplo1")
            tb.Rows.Add(3, "Ejemplo1")

            ' The mappings tell the storage which columns hold each resource's id and caption in
            ' the table assigned below.
            SchedulerDataStorage1.Resources.Mappings.Id = "Id"
            SchedulerDataStorage1.Resources.Mappings.Caption = "Caption"

            SchedulerDataStorage1.Resources.DataSource = tb

        End Sub
        ''' <summary>
        ''' Obtiene el fieldName de la datatable
        ''' </summary>
        ''' <param name="dt"></param>
        ''' <param name="columName"></param>
        ''' <returns></returns>
        Private Function getFieldNameFrom(dt As DataTable, columName As String) As String
            ' Returns the FieldName of the first row whose PropertyName matches, or an empty
            ' string when the table is Nothing or has no such row.
            Dim value As String = ""
            If dt IsNot Nothing Then
                Dim ArrRow() = dt.Select(String.Format("PropertyName = '{0}'", columName))
                If ArrRow.Length > 0 Then
                    Dim row = ArrRow(0)
                    value = row("FieldName").ToString
                End If
            End If
            Return value
        End Function

        ''' <summary>
        ''' Valida si existen algunos campos vacíos que sean obligatorios.
        ''' </summary>
        ''' <param name="gridview"></param>
        Private Sub validateRows(gridview As GridView)
            ' A DataSource that is not a DataTable skips the check entirely.
            Dim dt = TryCast(gridview.GridControl.DataSource, DataTable)
            If dt IsNot Nothing Then
                For Each row As DataRow In dt.Rows
                    ' The first mandatory row with a blank FieldName gets a column error and
                    ' becomes the focused and only selected row. Its tab is brought forward and an
                    ' exception naming its DisplayName is thrown, so later invalid rows are not
                    ' flagged in the same call.
                    If CBool(row("Mandatory")) AndAlso String.IsNullOrWhiteSpace(row("FieldName").ToString.Trim) Then
                        row.SetColumnError("FieldName", "No puede dejar el campo vacío")
                        ' Rows.IndexOf gives the data source index, and GetRowHandle turns it into
                        ' the view's handle, so focus lands on the right row even when the grid is
                        ' sorted.
                        Dim iRowHandle = gridview.GetRowHandle(dt.Rows.IndexOf(row))
                        gridview.ClearSelection()
                        gridview.FocusedRowHandle = iRowHandle
                        gridview.SelectRow(iRowHandle)
                        ' The view's Name picks the tab to show. Appointment, status and label
                        ' grids sit in AptTabbedControlGroup, the two resource grids in
                        ' ResTabbedControlGroup, and any other name leaves the tabs unchanged.
                        Select Case gridview.Name
                            Case AptGridView.Name
                                AptTabbedControlGroup.SelectedTabPage = AptLayoutControlGroup
                            Case StaGridView.Name
                                AptTabbedControlGroup.SelectedTabPage = StaLayoutControlGroup
                            Case LblGridView.Name
                                AptTabbedControlGroup.SelectedTabPage = LblLayoutControlGroup
                            Case ResGridView.Name
                                ResTabbedControlGroup.SelectedTabPage = ResLayoutControlGroup
                            Case ResStaGridView.Name
                                ResTabbedControlGroup.SelectedTabPage = ResStaLayoutControlGroup
                        End Select
                        Throw New Exception(String.Format("El campo [{0}] es obligatorio.", row("DisplayName")))
                    End If
                Next
            End If
        End Sub
        Private Sub clearRowsError(dt As DataTable)
            ' GetErrors returns only rows that carry errors, such as those set by validateRows.
            ' Clearing them removes stale markers before the next check, and dt must not be
            ' Nothing.
            Dim rows = dt.GetErrors
            For Each row In rows
                row.ClearErrors()
            Next
        End Sub
        ''' <summary>
        ''' Objeto para regular las vistas() 
        ''' </summary>
        Public Class SchedulerViewConfig
            ''' <summary>
            ''' Holds a scheduler's active view type, grouping, view options and view repository.
            ''' The empty constructor leaves the two enum properties at their zero values and the
            ''' other two as Nothing.
            ''' </summary>
            Public Property ActiveViewType As DevExpress.XtraScheduler.SchedulerViewType
            Public Property GroupType As DevExpress.XtraScheduler.SchedulerGroupType
            Public Property OptionsView As DevExpress.XtraScheduler.SchedulerOptionsView
            Public Property Views As DevExpress.XtraScheduler.SchedulerViewRepository
            Public Sub New()

            End Sub
        End Class
    End Class
End Namespace
