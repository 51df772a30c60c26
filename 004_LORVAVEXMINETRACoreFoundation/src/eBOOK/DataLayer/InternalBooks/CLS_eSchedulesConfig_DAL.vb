' Stores schedule configurations and uses them to read appointments, labels, statuses and
' resources from whatever tables, views or select statements a configuration names.
' GetEntityObject and GetFieldValues map a flat header row to and from the nested info object. The
' info object's sub-objects hold the start and end date rules and each source's column mapping.
' ReadSource builds a select that renames each mapped column to the part it plays, so the Get...
' readers return fixed column names whatever the source. GetStartDate and GetEndDate work out the
' shown range from a fixed date, a date held in another book's document, or an interval from a
' base date.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Data layer of the internal book eSchedulesConfig: schedules drawn from any table or view.
    ''' A configuration names the sources of appointments, labels, statuses and resources and which
    ''' of their columns play each part; the Get... functions read them under those parts' names.
    ''' </summary>
    Public Class CLS_eSchedulesConfig_DAL
        Inherits CLS_InternalBookDAL

        Public Const BookName As String = "eSchedulesConfig"

        Protected Overrides ReadOnly Property InternalBookName As String
            Get
                Return BookName
            End Get
        End Property

        ''' <summary>
        ''' A null column reads as Date.MinValue; any other value goes through CDate, which throws
        ''' if it is not a date.
        ''' </summary>
        Private Shared Function DateOrEmpty(ByVal Row As DataRow, ByVal Column As String) As Date
            If IsDBNull(Row(Column)) Then Return Date.MinValue
            Return CDate(Row(Column))
        End Function

        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_eSchedulesConfig_Info
            ' The nested With blocks below write into the sub-objects the new info already holds,
            ' so those must exist once the info object is constructed.
            Dim Info As New CLS_eSchedulesConfig_Info
            With Info
                .Id = Number(Row, CLS_eSchedulesConfig_Info.FieldName.Id)
                .Code = Text(Row, CLS_eSchedulesConfig_Info.FieldName.Code)
                .Name = Text(Row, CLS_eSchedulesConfig_Info.FieldName.Name)
                .Description = Text(Row, CLS_eSchedulesConfig_Info.FieldName.Description)
                .OutOfInterval = Flag(Row, CLS_eSchedulesConfig_Info.FieldName.OutOfInterval)
                .AptStartDateTimeOfDay = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptStartDateTimeOfDay)
                .AptEndDateTimeOfDay = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptEndDateTimeOfDay)
                ' Property and column names differ here (AppointmentFilterId from AptFilterId,
                ' ResourceFilterId from ResFilterId), and GetFieldValues uses the same pairs.
                .AppointmentFilterId = Number(Row, CLS_eSchedulesConfig_Info.FieldName.AptFilterId)
                .ResourceFilterId = Number(Row, CLS_eSchedulesConfig_Info.FieldName.ResFilterId)
                With .StartDateInfo
                    ' Type and IntervalType come back from numbers through CType, so a null column
                    ' gives value 0 of each enum.
                    .Type = CType(Number(Row, CLS_eSchedulesConfig_Info.FieldName.StartDateType), CLS_eSchedulesConfig_Info.eDateType)
                    .StartDate = DateOrEmpty(Row, CLS_eSchedulesConfig_Info.FieldName.StartDate)
                    .BookName = Text(Row, CLS_eSchedulesConfig_Info.FieldName.StartDateBookName)
                    .FieldName = Text(Row, CLS_eSchedulesConfig_Info.FieldName.StartDateFieldName)
                    .DocumentNumber = Number(Row, CLS_eSchedulesConfig_Info.FieldName.StartDateId)
                    .IntervalType = CType(Number(Row, CLS_eSchedulesConfig_Info.FieldName.StartDateIntervalType), CLS_eSchedulesConfig_Info.eIntervalType)
                    .IntervalValue = Number(Row, CLS_eSchedulesConfig_Info.FieldName.StartDateIntervalValue)
                    .Exclude = Flag(Row, CLS_eSchedulesConfig_Info.FieldName.StartDateExclude)
                End With
                With .EndDateInfo
                    .Type = CType(Number(Row, CLS_eSchedulesConfig_Info.FieldName.EndDateType), CLS_eSchedulesConfig_Info.eDateType)
                    ' The end date is kept in AptEndDate, both here and in GetFieldValues.
                    .AptEndDate = DateOrEmpty(Row, CLS_eSchedulesConfig_Info.FieldName.EndDate)
                    .BookName = Text(Row, CLS_eSchedulesConfig_Info.FieldName.EndDateBookName)
                    .FieldName = Text(Row, CLS_eSchedulesConfig_Info.FieldName.EndDateFieldName)
                    .DocumentNumber = Number(Row, CLS_eSchedulesConfig_Info.FieldName.EndDateId)
                    .IntervalType = CType(Number(Row, CLS_eSchedulesConfig_Info.FieldName.EndDateIntervalType), CLS_eSchedulesConfig_Info.eIntervalType)
                    .IntervalValue = Number(Row, CLS_eSchedulesConfig_Info.FieldName.EndDateIntervalValue)
                    .Exclude = Flag(Row, CLS_eSchedulesConfig_Info.FieldName.EndDateExclude)
                End With
                ' Each data source is a table, a view or a select statement, and its mapping holds
                ' the source column that plays each part; ReadSource uses the two together.
                .AppointmentDataSource = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptDataSource)
                With .AppointmentMapping
                    .AppointmentId = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptId)
                    .Subject = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptSubject)
                    .Description = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptDescription)
                    .Start = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptStart)
                    .End = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptEnd)
                    .AllDay = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptAllDay)
                    .Label = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptLabel)
                    .Status = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptStatus)
                    .Location = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptLocation)
                    .ResourceId = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptResourceId)
                End With
                .AppointmentStatusDataSource = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptStaDataSource)
                With .AppointmentStatusMapping
                    .Id = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptStaId)
                    .DisplayName = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptStaDisplayName)
                    .Color = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptStaColor)
                End With
                .AppointmentLabelDataSource = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptLblDataSource)
                With .AppointmentLabelMapping
                    .Id = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptLblId)
                    .DisplayName = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptLblDisplayName)
                    .Color = Text(Row, CLS_eSchedulesConfig_Info.FieldName.AptLblColor)
                End With
                .ResourceDataSource = Text(Row, CLS_eSchedulesConfig_Info.FieldName.ResDataSource)
                With .ResourceMapping
                    .Id = Text(Row, CLS_eSchedulesConfig_Info.FieldName.ResId)
                    .DisplayName = Text(Row, CLS_eSchedulesConfig_Info.FieldName.ResDisplayName)
                    .ParentId = Text(Row, CLS_eSchedulesConfig_Info.FieldName.ResParentId)
                    .StatusId = Text(Row, CLS_eSchedulesConfig_Info.FieldName.ResStatusId)
                End With
                .ResourceStatusDataSource = Text(Row, CLS_eSchedulesConfig_Info.FieldName.ResStaDataSource)
                With .ResourceStatusMapping
                    .Id = Text(Row, CLS_eSchedulesConfig_Info.FieldName.ResStaId)
                    .DisplayName = Text(Row, CLS_eSchedulesConfig_Info.FieldName.ResStaDisplayName)
                    .Color = Text(Row, CLS_eSchedulesConfig_Info.FieldName.ResStaColor)
                    .Image = Text(Row, CLS_eSchedulesConfig_Info.FieldName.ResStaImage)
                End With
            End With
            Return Info
        End Function

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_eSchedulesConfig_Info
            ' Logically deleted configurations come back as Nothing, just like unknown Ids.
            Dim Row As DataRow = FirstRow(SelectRows("NUM_DOC = @ID", "@ID", Id))
            If Row Is Nothing Then Return Nothing
            Return GetEntityObject(Row)
        End Function

        ''' <summary>
        ''' The Id of the configuration with this code, or 0.
        ''' </summary>
        Public Function GetId(ByVal Code As String) As Integer
            ' No order is given, so if two live configurations share a code the first returned
            ' wins; no match gives 0.
            Dim Row As DataRow = FirstRow(SelectRows("Code = @CODE", "@CODE", Code))
            Return If(Row Is Nothing, 0, Number(Row, CLS_eSchedulesConfig_Info.FieldName.Id))
        End Function

        Private Function GetFieldValues(ByVal Info As CLS_eSchedulesConfig_Info) As List(Of CLS_FieldValues)
            Dim Values As New List(Of CLS_FieldValues)
            ' Every value is turned into text with CStr, and only a null reference, in practice an
            ' unset string, becomes Nothing; boxed numbers, booleans and dates are never Nothing.
            ' Example: Exclude True goes as the text True, and an unset StartDate goes as the text
            ' of Date.MinValue, not as Nothing.
            Dim Add = Sub(Name As String, Value As Object, Type As ModEnums.FieldType) Values.Add(New CLS_FieldValues(Name, If(Value Is Nothing, Nothing, CStr(Value)), Type))
            With Info
                Add(CLS_eSchedulesConfig_Info.FieldName.Code, .Code, ModEnums.FieldType.Clave)
                Add(CLS_eSchedulesConfig_Info.FieldName.Name, .Name, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.Description, .Description, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.OutOfInterval, .OutOfInterval, ModEnums.FieldType.SiNo)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptStartDateTimeOfDay, .AptStartDateTimeOfDay, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptEndDateTimeOfDay, .AptEndDateTimeOfDay, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptFilterId, .AppointmentFilterId, ModEnums.FieldType.Numero)
                Add(CLS_eSchedulesConfig_Info.FieldName.ResFilterId, .ResourceFilterId, ModEnums.FieldType.Numero)
                ' Enums go out as integers so that GetEntityObject can cast them back.
                Add(CLS_eSchedulesConfig_Info.FieldName.StartDateType, CInt(.StartDateInfo.Type), ModEnums.FieldType.Numero)
                ' CStr writes a date in the current culture's format, not in a fixed one.
                Add(CLS_eSchedulesConfig_Info.FieldName.StartDate, .StartDateInfo.StartDate, ModEnums.FieldType.Fecha)
                Add(CLS_eSchedulesConfig_Info.FieldName.StartDateBookName, .StartDateInfo.BookName, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.StartDateFieldName, .StartDateInfo.FieldName, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.StartDateId, .StartDateInfo.DocumentNumber, ModEnums.FieldType.Numero)
                Add(CLS_eSchedulesConfig_Info.FieldName.StartDateIntervalType, CInt(.StartDateInfo.IntervalType), ModEnums.FieldType.Numero)
                Add(CLS_eSchedulesConfig_Info.FieldName.StartDateIntervalValue, .StartDateInfo.IntervalValue, ModEnums.FieldType.Numero)
                Add(CLS_eSchedulesConfig_Info.FieldName.StartDateExclude, .StartDateInfo.Exclude, ModEnums.FieldType.SiNo)
                Add(CLS_eSchedulesConfig_Info.FieldName.EndDateType, CInt(.EndDateInfo.Type), ModEnums.FieldType.Numero)
                Add(CLS_eSchedulesConfig_Info.FieldName.EndDate, .EndDateInfo.AptEndDate, ModEnums.FieldType.Fecha)
                Add(CLS_eSchedulesConfig_Info.FieldName.EndDateBookName, .EndDateInfo.BookName, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.EndDateFieldName, .EndDateInfo.FieldName, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.EndDateId, .EndDateInfo.DocumentNumber, ModEnums.FieldType.Numero)
                Add(CLS_eSchedulesConfig_Info.FieldName.EndDateIntervalType, CInt(.EndDateInfo.IntervalType), ModEnums.FieldType.Numero)
                Add(CLS_eSchedulesConfig_Info.FieldName.EndDateIntervalValue, .EndDateInfo.IntervalValue, ModEnums.FieldType.Numero)
                Add(CLS_eSchedulesConfig_Info.FieldName.EndDateExclude, .EndDateInfo.Exclude, ModEnums.FieldType.SiNo)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptDataSource, .AppointmentDataSource, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptId, .AppointmentMapping.AppointmentId, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptSubject, .AppointmentMapping.Subject, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptDescription, .AppointmentMapping.Description, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptStart, .AppointmentMapping.Start, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptEnd, .AppointmentMapping.End, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptAllDay, .AppointmentMapping.AllDay, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptLabel, .AppointmentMapping.Label, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptStatus, .AppointmentMapping.Status, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptLocation, .AppointmentMapping.Location, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptResourceId, .AppointmentMapping.ResourceId, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptStaDataSource, .AppointmentStatusDataSource, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptStaId, .AppointmentStatusMapping.Id, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptStaDisplayName, .AppointmentStatusMapping.DisplayName, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptStaColor, .AppointmentStatusMapping.Color, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptLblDataSource, .AppointmentLabelDataSource, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptLblId, .AppointmentLabelMapping.Id, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptLblDisplayName, .AppointmentLabelMapping.DisplayName, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.AptLblColor, .AppointmentLabelMapping.Color, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.ResDataSource, .ResourceDataSource, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.ResId, .ResourceMapping.Id, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.ResDisplayName, .ResourceMapping.DisplayName, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.ResParentId, .ResourceMapping.ParentId, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.ResStatusId, .ResourceMapping.StatusId, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.ResStaDataSource, .ResourceStatusDataSource, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.ResStaId, .ResourceStatusMapping.Id, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.ResStaDisplayName, .ResourceStatusMapping.DisplayName, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.ResStaColor, .ResourceStatusMapping.Color, ModEnums.FieldType.Texto)
                Add(CLS_eSchedulesConfig_Info.FieldName.ResStaImage, .ResourceStatusMapping.Image, ModEnums.FieldType.Texto)
            End With
            Return Values
        End Function

        Public Function Insert(ByVal Info As CLS_eSchedulesConfig_Info) As Integer
            Return Functions.InsertinBook(BookName, GetFieldValues(Info), Nothing, ConnectionString)
        End Function

        ''' <summary>
        ''' Rewrites the configuration; returns its Id, or 0 when there is none.
        ''' </summary>
        Public Function Update(ByVal Info As CLS_eSchedulesConfig_Info) As Integer
            Return Functions.UpdateinBook(BookName, GetFieldValues(Info), Nothing, Info.Id, ConnectionString)
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            ' Help list of live configurations ordered by code; unlike the other help lists,
            ' NUM_DOC keeps its own name here.
            Return Query(String.Format("select NUM_DOC, Code, Name, Description, StartDateType, EndDateType from [{0}] where NUM_DOC > 0 order by Code", HeaderTableName()))
        End Function

        ''' <summary>
        ''' Reads a data source (a table, a view or a select) renaming the mapped columns: Columns
        ''' holds pairs (part name, source column); parts with no column are left out.
        ''' </summary>
        Private Function ReadSource(ByVal Source As String, ByVal Filter As String, ByVal ParamArray Columns As String()) As DataTable
            ' Columns alternates part name and source column, so it is read two at a time; the
            ' loop bound skips a trailing odd entry.
            Dim Selected As New List(Of String)
            For i As Integer = 0 To Columns.Length - 2 Step 2
                ' The source column is trimmed and any ] doubled so it stays inside one bracketed
                ' name, while the part name goes in as it is. Example: (Subject, Title) gives
                ' [Title] as [Subject], and (Location, empty) adds nothing.
                If Not String.IsNullOrWhiteSpace(Columns(i + 1)) Then Selected.Add(String.Format("[{0}] as [{1}]", Columns(i + 1).Trim.Replace("]", "]]"), Columns(i)))
            Next
            ' A source that starts with select, in any letter case, becomes a derived table named
            ' DataSource; any other source is used as written, as a table or view name.
            Dim From As String = If(Source.Trim.StartsWith("select", StringComparison.OrdinalIgnoreCase), "(" & Source & ") as DataSource", Source)
            ' The filter is appended as SQL text after where, and the query takes no parameters.
            ' Example: source Appointments with Subject mapped to Title and filter Active = 1
            ' gives select [Title] as [Subject] from Appointments where Active = 1.
            Return Query(String.Format("select {0} from {1}{2}", String.Join(", ", Selected), From, If(String.IsNullOrWhiteSpace(Filter), "", " where " & Filter)))
        End Function

        ''' <summary>
        ''' The filter is applied before the columns are renamed, so it must use the source's own
        ''' column names, not part names such as Subject.
        ''' </summary>
        Public Function GetAppointments(ByVal Info As CLS_eSchedulesConfig_Info, ByVal Filter As String) As DataTable
            With Info.AppointmentMapping
                ' These part names are the column names callers find in the result; an unmapped
                ' part is missing from the result, not filled with null.
                Return ReadSource(Info.AppointmentDataSource, Filter, "AppointmentId", .AppointmentId, "Subject", .Subject, "Description", .Description,
                                  "Start", .Start, "End", .End, "AllDay", .AllDay, "Label", .Label, "Status", .Status, "Location", .Location, "ResourceId", .ResourceId)
            End With
        End Function

        Public Function GetAppointmentStatuses(ByVal Info As CLS_eSchedulesConfig_Info) As DataTable
            With Info.AppointmentStatusMapping
                ' Statuses and labels take no filter, so their whole source is read.
                Return ReadSource(Info.AppointmentStatusDataSource, Nothing, "Id", .Id, "DisplayName", .DisplayName, "Color", .Color)
            End With
        End Function

        Public Function GetAppointmentLabels(ByVal Info As CLS_eSchedulesConfig_Info) As DataTable
            With Info.AppointmentLabelMapping
                Return ReadSource(Info.AppointmentLabelDataSource, Nothing, "Id", .Id, "DisplayName", .DisplayName, "Color", .Color)
            End With
        End Function

        Public Function GetResources(ByVal Info As CLS_eSchedulesConfig_Info, ByVal Filter As String) As DataTable
            With Info.ResourceMapping
                ' Like appointments, resources take a caller filter written in the source's own
                ' column names.
                Return ReadSource(Info.ResourceDataSource, Filter, "Id", .Id, "DisplayName", .DisplayName, "ParentId", .ParentId, "StatusId", .StatusId)
            End With
        End Function

        Public Function GetResourceStatuses(ByVal Info As CLS_eSchedulesConfig_Info) As DataTable
            With Info.ResourceStatusMapping
                ' Resource statuses add an Image part to the three parts that label and status
                ' sources map.
                Return ReadSource(Info.ResourceStatusDataSource, Nothing, "Id", .Id, "DisplayName", .DisplayName, "Color", .Color, "Image", .Image)
            End With
        End Function

        ''' <summary>
        ''' The date a book field holds in the document given (BOOKFIELD dates).
        ''' </summary>
        Private Function GetBookFieldDate(ByVal BookName As String, ByVal FieldName As String, ByVal DocumentNumber As Integer) As Date
            ' The BookName parameter shadows the class constant, so the table found here is that
            ' of the date's book, not of eSchedulesConfig.
            Dim TableName As String = New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
            ' The field name is bracketed with any ] doubled, and the document number goes in as
            ' @ID.
            Dim dt As DataTable = Query(String.Format("select [{0}] from [{1}] where NUM_DOC = @ID", FieldName.Replace("]", "]]"), TableName), "@ID", DocumentNumber)
            ' A missing document or a null field raises an error rather than giving a default
            ' date, so a broken reference stops the range calculation.
            If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Throw New Exception(String.Format("No encontré la fecha {0} del documento {1} del book {2}.", FieldName, DocumentNumber, BookName))
            Return CDate(dt.Rows(0)(0))
        End Function

        ''' <summary>
        ''' Example: WEEKS with 3 moves BaseDate by 21 days. MONTHS uses AddMonths, which keeps the
        ''' day unless the target month is shorter, in which case it takes that month's last day.
        ''' Any interval type not listed leaves BaseDate as it is.
        ''' </summary>
        Private Shared Function Shift(ByVal BaseDate As Date, ByVal IntervalType As CLS_eSchedulesConfig_Info.eIntervalType, ByVal Value As Integer) As Date
            Select Case IntervalType
                Case CLS_eSchedulesConfig_Info.eIntervalType.DAYS : Return BaseDate.AddDays(Value)
                Case CLS_eSchedulesConfig_Info.eIntervalType.WEEKS : Return BaseDate.AddDays(7 * Value)
                Case CLS_eSchedulesConfig_Info.eIntervalType.MONTHS : Return BaseDate.AddMonths(Value)
                Case CLS_eSchedulesConfig_Info.eIntervalType.YEARS : Return BaseDate.AddYears(Value)
                Case Else : Return BaseDate
            End Select
        End Function

        ''' <summary>
        ''' The first day shown: the given date, a book field, or BaseDate (today) moved back by
        ''' the interval.
        ''' </summary>
        Public Function GetStartDate(ByVal BaseDate As Date, ByVal Info As CLS_eSchedulesConfig_Info.CLS_StartDate_Info) As Date
            ' Type decides first: PARAMETER and BOOKFIELD return at once and ignore the interval,
            ' and every other type falls through to the interval rules below.
            Select Case Info.Type
                Case CLS_eSchedulesConfig_Info.eDateType.PARAMETER : Return Info.StartDate
                Case CLS_eSchedulesConfig_Info.eDateType.BOOKFIELD : Return GetBookFieldDate(Info.BookName, Info.FieldName, Info.DocumentNumber)
            End Select
            If Info.IntervalType = CLS_eSchedulesConfig_Info.eIntervalType.SPECIFIC_DATE Then Return Info.StartDate
            ' The value is negated so that the start lies before BaseDate. Example: DAYS with 10
            ' gives ten days before BaseDate, and an IntervalValue of 0 returns BaseDate itself.
            Return Shift(BaseDate, Info.IntervalType, -Info.IntervalValue)
        End Function

        ''' <summary>
        ''' The last day shown: the given date, a book field, or BaseDate (the start) moved on by
        ''' the interval; the current date when the interval says so.
        ''' </summary>
        Public Function GetEndDate(ByVal BaseDate As Date, ByVal Info As CLS_eSchedulesConfig_Info.CLS_EndDate_Info) As Date
            ' Same first step as GetStartDate: a PARAMETER end date or a BOOKFIELD date wins over
            ' any interval.
            Select Case Info.Type
                Case CLS_eSchedulesConfig_Info.eDateType.PARAMETER : Return Info.AptEndDate
                Case CLS_eSchedulesConfig_Info.eDateType.BOOKFIELD : Return GetBookFieldDate(Info.BookName, Info.FieldName, Info.DocumentNumber)
            End Select
            Select Case Info.IntervalType
                Case CLS_eSchedulesConfig_Info.eIntervalType.SPECIFIC_DATE : Return Info.AptEndDate
                ' Returns today's date with no time part, ignoring BaseDate.
                Case CLS_eSchedulesConfig_Info.eIntervalType.CURRENT_DATE : Return Now.Date
            End Select
            ' Moves forward, mirroring the start rule. Example: with BaseDate as the computed
            ' start, MONTHS with 1 gives the same day one month later.
            Return Shift(BaseDate, Info.IntervalType, Info.IntervalValue)
        End Function

    End Class
End Namespace
