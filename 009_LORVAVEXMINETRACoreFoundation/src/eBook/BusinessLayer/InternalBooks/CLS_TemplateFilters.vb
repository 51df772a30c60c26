' Wraps one stored template filter (a description, a template id, a filter string and a list of
' detail conditions) and supports loading it, saving it, filling in the conditions left open as
' questions, and building a bracketed condition string from the details. Each instance mirrors a
' data-layer object of the same name: the constructors and GetFilterConfig copy its values in, and
' Save copies them back before calling Insert or Update. The open conditions are marked by Ask;
' FillFilter answers them from a list of parameters in order, and ApplyEnvironmentVariables
' answers those tied to an environment variable, also replacing their placeholder in
' FilterSelection. The shared methods build filter strings or pass lookups straight to the data
' layer.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects
Imports Procnasa.UtilesEntradaSalida
Imports System.Windows.Forms
Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_TemplateFilters
    Inherits CLS_InternalBook
    Implements IInternalBook

#Region " Declaraciones Publicas "

    ''' <summary>
    ''' Name and description returned through the IInternalBook interface properties BookName and
    ''' BookDescription.
    ''' </summary>
    Private Const m_BookName As String = "TemplateFilters_Sist"
    Private Const m_BookDescription As String = "Filtros de Plantillas"

    ''' <summary>
    ''' Data-layer record this object was loaded from. Save reuses it, so a loaded filter writes
    ''' back through the same object, and Save creates a new one only when this is still Nothing.
    ''' </summary>
    Public objFilter As eBOOK.DataLayer.InternalBooks.CLS_TemplateFilters

#End Region

#Region " Declaraciones Privadas "

    ''' <summary>
    ''' Zero or less means the filter has not been stored yet: Save then calls Insert instead of
    ''' Update.
    ''' </summary>
    Private m_filterId As Integer
    Private m_templateId As Integer
    ''' <summary>
    ''' Condition text that ApplyEnvironmentVariables edits in place by replacing each answered
    ''' detail's VariableName with a literal.
    ''' </summary>
    Private m_filterSelection As String = ""
    Private m_filterDescription As String = ""
    Private m_modifiedQuery As Boolean = False
    ''' <summary>
    ''' Stays Nothing until GetFilterConfig loads a non-empty detail list or a caller assigns one;
    ''' every reader checks for Nothing first.
    ''' </summary>
    Private m_filterCollection As List(Of CLS_TemplateFilters_Detail)
    ''' <summary>
    ''' Structure version reported by the Version property.
    ''' </summary>
    Private Const m_Version As String = "4.4.6.3"
    ''' <summary>
    ''' Public constant returned by FixedHeaderTable.
    ''' </summary>
    Public Const m_FixedTableName As Boolean = True

#End Region

#Region " Constructores "
    ''' <summary>
    ''' Empty filter with FilterId 0 and no details, so a later Save inserts it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Loads the filter with this id; an id of zero or less leaves every field at its default.
    ''' </summary>
    Public Sub New(ByVal filterid As Integer)
        MyBase.New()
        Me.GetFilterConfig(filterid)
    End Sub

    ''' <summary>
    ''' Copies the values of an already loaded data-layer record; a Nothing argument raises an
    ''' exception.
    ''' </summary>
    Public Sub New(ByVal Filter As eBOOK.DataLayer.InternalBooks.CLS_TemplateFilters)
        MyBase.New()
        Me.GetFilterConfig(Filter)
    End Sub
#End Region

#Region " Propiedades "
    <System.ComponentModel.Description("Indicates the name of the book."), _
System.ComponentModel.Category("Data"), _
System.ComponentModel.Browsable(False), _
System.ComponentModel.ReadOnly(True), _
System.ComponentModel.Bindable(False), _
System.ComponentModel.DesignOnly(False)> _
Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
        Get
            Return m_BookName
        End Get
    End Property

    <System.ComponentModel.Description("Indica el id de la configuración de este filtro."), _
System.ComponentModel.DisplayName("Id"), _
System.ComponentModel.Category("Data"), _
System.ComponentModel.Browsable(True), _
System.ComponentModel.ReadOnly(True), _
System.ComponentModel.Bindable(True), _
System.ComponentModel.DesignOnly(False)> _
Public Property FilterId() As Integer
        Get
            Return m_filterId
        End Get
        Set(ByVal value As Integer)
            m_filterId = value
        End Set
    End Property

    <System.ComponentModel.Description("Indicates the description of the filter."), _
    System.ComponentModel.DisplayName("Descripción"), _
System.ComponentModel.Category("Data"), _
System.ComponentModel.Browsable(True), _
System.ComponentModel.ReadOnly(True), _
System.ComponentModel.Bindable(True), _
System.ComponentModel.DesignOnly(False)> _
Public Property FilterDescription() As String
        Get
            Return m_filterDescription
        End Get
        Set(ByVal value As String)
            m_filterDescription = value
        End Set
    End Property

    <System.ComponentModel.Description("Indicates the template id used to generate this filter."), _
    System.ComponentModel.DisplayName("Plantilla"), _
System.ComponentModel.Category("Data"), _
System.ComponentModel.Browsable(True), _
System.ComponentModel.ReadOnly(True), _
System.ComponentModel.Bindable(True), _
System.ComponentModel.DesignOnly(False)> _
Public Property TemplateId() As Integer
        Get
            Return m_templateId
        End Get
        Set(ByVal value As Integer)
            m_templateId = value
        End Set
    End Property

    <System.ComponentModel.Description("Indicates the filter string generated for this filter."), _
   System.ComponentModel.DisplayName("Filtro"), _
System.ComponentModel.Category("Data"), _
System.ComponentModel.Browsable(True), _
System.ComponentModel.ReadOnly(True), _
System.ComponentModel.Bindable(True), _
System.ComponentModel.DesignOnly(False)> _
Public Property FilterSelection() As String
        Get
            Return m_filterSelection
        End Get
        Set(ByVal value As String)
            m_filterSelection = value
        End Set
    End Property

    <System.ComponentModel.Description("Indicates if the filter query has been modified."), _
   System.ComponentModel.DisplayName("Filtro Modificado"), _
System.ComponentModel.Category("Data"), _
System.ComponentModel.Browsable(True), _
System.ComponentModel.ReadOnly(True), _
System.ComponentModel.Bindable(True), _
System.ComponentModel.DesignOnly(False)> _
Public Property ModifiedQuery() As Boolean
        Get
            Return m_modifiedQuery
        End Get
        Set(ByVal value As Boolean)
            m_modifiedQuery = value
        End Set
    End Property

    <System.ComponentModel.Description("Indica la colección de detalles del filtro."), _
    System.ComponentModel.DisplayName("Detalles"), _
System.ComponentModel.Category("Data"), _
System.ComponentModel.Browsable(True), _
System.ComponentModel.ReadOnly(True), _
System.ComponentModel.Bindable(True), _
System.ComponentModel.DesignOnly(False)> _
Public Property FilterCollection() As List(Of CLS_TemplateFilters_Detail)
        Get
            Return m_filterCollection
        End Get
        Set(ByVal value As List(Of CLS_TemplateFilters_Detail))
            m_filterCollection = value
        End Set
    End Property

#End Region

#Region " Métodos Privados "

    ''' <summary>
    ''' Doubles each apostrophe so the value can sit inside a single-quoted literal without closing
    ''' it early, e.g. Bar's becomes Bar''s. Nothing is returned unchanged.
    ''' </summary>
    Private Shared Function EscapeLiteral(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Ids of zero or less return at once, leaving defaults; otherwise a data-layer object is built
    ''' from the id and handed to the other overload. Any error is rethrown with this method's name
    ''' prefixed, so an error from the inner overload carries the prefix twice.
    ''' </summary>
    Private Sub GetFilterConfig(ByVal Filter_Id As Integer)
        Try
            If Filter_Id <= 0 Then Return
            Me.GetFilterConfig(New eBOOK.DataLayer.InternalBooks.CLS_TemplateFilters(Filter_Id))
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TEMPLATEFILTERS.GetFilterConfig: {0}", ex.Message)
            System.Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Takes the given record as objFilter even when its FilterId is zero or less, but copies its
    ''' values only when FilterId is positive.
    ''' </summary>
    Private Sub GetFilterConfig(ByVal Filter As eBOOK.DataLayer.InternalBooks.CLS_TemplateFilters)
        Try
            If Filter IsNot Nothing Then
                objFilter = Filter
                With objFilter
                    If .FilterId > 0 Then
                        Me.m_filterId = .FilterId
                        Me.m_templateId = .TemplateId
                        Me.m_filterDescription = .FilterDescription
                        Me.m_filterSelection = .FilterSelection
                        Me.m_modifiedQuery = .ModifiedQuery
                        ' Each detail is copied through the detail constructor, not shared by
                        ' reference. An empty or missing source list leaves m_filterCollection as
                        ' it was, which is Nothing for a new instance.
                        If (.FilterCollection IsNot Nothing) Then
                            If .FilterCollection.Count > 0 Then
                                Me.m_filterCollection = New List(Of CLS_TemplateFilters_Detail)
                                For Each det In .FilterCollection
                                    Me.m_filterCollection.Add(New CLS_TemplateFilters_Detail(det))
                                Next
                            End If
                        End If
                    End If
                End With
            Else
                Throw New Exception("CLS_TEMPLATEFILTERS.getFilterConfig: No recibí una referencia de object CLS_TemplateFilter")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TEMPLATEFILTERS.GetFilterConfig: {0}", ex.Message)
            System.Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

#End Region

#Region " Métodos Públicos "

    ''' <summary>
    ''' Returns whatever Insert or Update returns. The data-layer detail list is rebuilt from
    ''' scratch on each call, so details removed here are dropped there too.
    ''' </summary>
    Public Function Save() As Integer
        Try
            If objFilter Is Nothing Then objFilter = New eBOOK.DataLayer.InternalBooks.CLS_TemplateFilters
            With objFilter
                .FilterDescription = Me.FilterDescription
                .FilterId = Me.FilterId
                .FilterSelection = Me.FilterSelection
                .ModifiedQuery = Me.ModifiedQuery
                .TemplateId = Me.TemplateId
                ' Null entries in FilterCollection are skipped, so the saved list can be shorter
                ' than the one in memory.
                .FilterCollection = New List(Of eBOOK.DataLayer.CLS_TemplateFilters_Detail)
                If (Me.FilterCollection IsNot Nothing) Then
                    If Me.FilterCollection.Count > 0 Then
                        For Each det In Me.FilterCollection
                            If (det IsNot Nothing) Then
                                Dim NewDetail As New eBOOK.DataLayer.CLS_TemplateFilters_Detail
                                With NewDetail
                                    .Ask = det.Ask
                                    .Concatena = det.Concatena
                                    .DefValue = det.DefValue
                                    .FieldBookType = det.FieldBookType
                                    .FieldDescription = det.FieldDescription
                                    .FieldName = det.FieldName
                                    .Id = det.Id
                                    .Operator = det.Operator
                                    .SectionType = det.SectionType
                                    .VariableName = det.VariableName
                                    .EnvironmentVariable = det.EnvironmentVariable
                                    .FieldHelpId = det.FieldHelpId
                                    .Obligatorio = det.Obligatorio
                                End With

                                .FilterCollection.Add(NewDetail)
                            End If
                        Next
                    End If
                End If
                ' FilterId 0 means a new record; any other value, negative included, goes to
                ' Update.
                If .FilterId = 0 Then
                    Return .Insert
                Else
                    Return .Update
                End If
            End With
        Catch ex As Exception
            Console.WriteLine("CLS_TemplateFilters.Save: " + ex.Message)
            ' Rethrows the same exception object after logging it, without wrapping it.
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' True while at least one non-null detail still has Ask set, that is, a condition whose value
    ''' has not been supplied yet. FillFilter and ApplyEnvironmentVariables clear Ask as they
    ''' answer, so this turns False once every question has a value.
    ''' </summary>
    Public Function HasQuestions() As Boolean
        Try
            If (m_filterCollection IsNot Nothing) Then
                If m_filterCollection.Count > 0 Then
                    For Each det In m_filterCollection
                        If det IsNot Nothing Then
                            If det.Ask Then Return True
                        End If
                    Next
                End If
            End If
            Return False
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TEMPLATEFILTERS.HasQuestions: {0}", ex.Message)
            System.Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Hands out the parameters in order, one to each detail whose Ask is set, skipping null
    ''' details and those already answered. Example: with details Ask = True, False, True and
    ''' parameters {"10", "ABC"}, the first detail gets "10", the second is skipped and the third
    ''' gets "ABC". Returns 0 when it finishes, even if nothing was filled, and -1 when an exception
    ''' is caught.
    ''' </summary>
    Public Function FillFilter(ByVal arrParams As ArrayList) As Integer
        Dim intRes As Integer = 0
        Dim i As Integer = 0
        Try
            If Me.HasQuestions Then
                If (Me.m_filterCollection IsNot Nothing) Then
                    If Me.m_filterCollection.Count > 0 Then
                        If (arrParams IsNot Nothing) Then
                            If arrParams.Count > 0 Then
                                For Each det In Me.m_filterCollection
                                    If (det IsNot Nothing) Then
                                        If det.Ask Then
                                            ' A missing or null parameter leaves that detail
                                            ' asking, but the index still advances, so the next
                                            ' question takes the next parameter, not this unused
                                            ' one.
                                            If (i <= arrParams.Count - 1) AndAlso (arrParams(i) IsNot Nothing) Then
                                                det.DefValue = arrParams(i).ToString().Trim()
                                                ' Clearing Ask makes GenerateFilterString emit
                                                ' DefValue instead of the VariableName placeholder
                                                ' for this detail.
                                                det.Ask = False
                                            End If
                                            i += 1
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    End If
                End If
            End If
            Return 0
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_TEMPLATEFILTERS.getTemplateFilterString(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Uses the same test as ApplyEnvironmentVariables (Ask set and EnvironmentVariable above
    ''' zero), so a True result means that call will answer at least one detail, unless the FECHA
    ''' branch rejects a non-date value.
    ''' </summary>
    Public Function HasEnvironmentVariables() As Boolean
        Try
            If (Me.FilterCollection IsNot Nothing) Then
                If Me.FilterCollection.Count > 0 Then
                    For Each det In Me.FilterCollection
                        If det IsNot Nothing Then
                            If (det.Ask) AndAlso (det.EnvironmentVariable > 0) Then Return True
                        End If
                    Next
                End If
            End If
            Return False
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TemplateFilters.HasEnvironmentVariables: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' For each detail still asking and tied to an environment variable, fetches the variable's
    ''' value, writes it as a literal into FilterSelection in place of the detail's VariableName,
    ''' stores it in DefValue and clears Ask. Replace swaps every occurrence of the placeholder, so
    ''' two details with the same VariableName are both filled by the first one handled.
    ''' </summary>
    Public Sub ApplyEnvironmentVariables()
        Try
            If (Me.FilterCollection IsNot Nothing) Then
                If Me.FilterCollection.Count > 0 Then
                    For Each det In Me.FilterCollection
                        If (det.Ask) AndAlso (det.EnvironmentVariable > 0) Then
                            Dim varValue As Object = CLS_EnvironmentVariables.GetEnvironmentVariableValue(det.EnvironmentVariable)
                            Dim isListValue As Boolean = False
                            Select Case det.EnvironmentVariable
                                ' List variables hold comma-separated items. After escaping, each
                                ' comma becomes ',' so the outer quotes added below wrap every
                                ' item: A,B turns into 'A','B'.
                                Case CLS_EnvironmentVariables.eVariable.ListCenterCost, CLS_EnvironmentVariables.eVariable.ListOfParty
                                    varValue = EscapeLiteral(varValue.ToString()).Replace(",", "','")
                                    isListValue = True
                                Case Else
                            End Select
                            Select Case det.FieldBookType.Trim.ToUpper
                                Case "TEXTO", "CLAVE"
                                    ' List values were escaped above, so only single values are
                                    ' escaped here. With Operator LIKE the value is wrapped as
                                    ' '%value%', otherwise as 'value'.
                                    Dim textValue As String = If(isListValue, varValue.ToString(), EscapeLiteral(varValue.ToString()))
                                    Me.FilterSelection = Replace(Me.FilterSelection, det.VariableName, IIf(det.Operator = "LIKE", String.Format("'%{0}%'", textValue), String.Format("'{0}'", textValue)))
                                    det.DefValue = CStr(varValue)
                                    det.Ask = False
                                Case "FECHA"
                                    ' A value that is not a date is left out: the placeholder
                                    ' stays in FilterSelection and Ask stays set. A date is
                                    ' written as 'MM/dd/yyyy', e.g. '03/07/2024'.
                                    If IsDate(varValue) Then
                                        Me.FilterSelection = Replace(Me.FilterSelection, det.VariableName, String.Format("'{0}'", Format(varValue, "MM/dd/yyyy")))
                                        det.DefValue = CStr(varValue)
                                        det.Ask = False
                                    End If
                                Case Else
                                    ' Any other field type is inserted unquoted and unescaped, as
                                    ' the value's ToString.
                                    Me.FilterSelection = Replace(Me.FilterSelection, det.VariableName, varValue.ToString())
                                    det.DefValue = CStr(varValue)
                                    det.Ask = False
                            End Select
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TemplateFilters.ApplyEnvironmentVariables: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one condition per usable detail and joins them in list order. A detail is used only
    ''' when FieldName, FieldBookType, Operator and DefValue are all non-blank, so an asked detail
    ''' still needs some DefValue. Brackets around field names are optional through UseBrackets.
    ''' Returns an empty string when nothing qualifies, otherwise the whole condition wrapped in one
    ''' pair of parentheses.
    ''' </summary>
    Public Shared Function GenerateFilterString(ByVal Filters As List(Of CLS_TemplateFilters_Detail), Optional ByVal UseBrackets As Boolean = True) As String
        Dim strFilter As String = ""
        Dim StrSub As String = ""
        Dim indice As Integer = 0
        Dim strTotal As String = ""
        Try
            If (Filters IsNot Nothing) AndAlso (Filters.Count > 0) Then
                For Each det As CLS_TemplateFilters_Detail In Filters
                    strFilter = ""
                    If (det IsNot Nothing) Then
                        With det
                            ' A detail still asking emits its VariableName as a placeholder for a
                            ' later replacement; an answered one emits its DefValue, escaped when
                            ' it is quoted.
                            If .FieldName.Trim <> "" AndAlso .FieldBookType.Trim <> "" AndAlso .Operator.Trim() <> "" AndAlso .DefValue.Trim <> "" Then
                                Select Case .FieldBookType.Trim.ToUpper
                                    Case "TEXTO", "CLAVE"
                                        ' For text fields an equals operator becomes a substring
                                        ' match. Example: FieldName Cliente, DefValue Bar's gives
                                        ' [Cliente] LIKE '%Bar''s%'.
                                        If .Operator = "=" Then
                                            strFilter = IIf(UseBrackets, "[", "") & .FieldName & IIf(UseBrackets, "]", "") & " LIKE '%" & IIf(Not .Ask, EscapeLiteral(.DefValue), .VariableName.Trim) & "%'"
                                        Else
                                            strFilter = IIf(UseBrackets, "[", "") & .FieldName & IIf(UseBrackets, "] ", " ") & .Operator & " '" & IIf(Not .Ask, EscapeLiteral(.DefValue), .VariableName.Trim) & "'"
                                        End If
                                    Case "FECHA"
                                        ' The date test runs on DefValue even when Ask is set, so
                                        ' an asked date detail whose DefValue is not a date yields
                                        ' no condition.
                                        If IsDate(.DefValue) Then
                                            strFilter = IIf(UseBrackets, "[", "") & .FieldName & IIf(UseBrackets, "] ", " ") & .Operator & " '" & IIf(Not .Ask, EscapeLiteral(.DefValue), .VariableName.Trim) & "'"
                                        End If
                                    Case Else
                                        ' Numeric and other types are written unquoted, so an
                                        ' answered value must pass IsNumeric or the detail is
                                        ' dropped; for example Importe, >, 10 gives [Importe] >
                                        ' 10.
                                        If .Ask OrElse IsNumeric(.DefValue) Then
                                            strFilter = IIf(UseBrackets, "[", "") & .FieldName & IIf(UseBrackets, "] ", " ") & .Operator & " " & IIf(Not .Ask, .DefValue, .VariableName.Trim)
                                        End If
                                End Select
                            End If
                        End With
                        If strFilter.Trim <> "" Then
                            ' The first emitted condition takes no connector, so its Concatena is
                            ' ignored. Later ones are joined with OR when Concatena is O and with
                            ' AND for anything else. Example: the two conditions above, with
                            ' Concatena O on the second, give ([Cliente] LIKE '%Bar''s%' OR
                            ' [Importe] > 10). No inner parentheses are added, so mixed AND and OR
                            ' follow SQL precedence.
                            If StrSub.Trim = "" Then
                                StrSub = StrSub & strFilter
                            Else
                                If det.Concatena.Trim.ToUpper = "O" Then
                                    StrSub = StrSub & " OR " & strFilter
                                Else
                                    StrSub = StrSub & " AND " & strFilter
                                End If
                            End If
                        End If
                    End If
                Next
                If StrSub.Trim <> "" Then
                    StrSub = "(" & StrSub & ")"
                End If
            End If
            strTotal = StrSub
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TEMPLATEFILTERS.GenerateFilterString: {0}", ex.Message)
            System.Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return strTotal
    End Function

    ''' <summary>
    ''' Array form of the method above: copies the array into a list, null entries included, and
    ''' delegates. A Nothing or empty array passes Nothing, which yields an empty string.
    ''' </summary>
    Public Shared Function GenerateFilterString(ByVal filterCollection As CLS_TemplateFilters_Detail(), Optional ByVal UseBrackets As Boolean = True) As String
        Dim strTotal As String = ""
        Dim listFilters As List(Of CLS_TemplateFilters_Detail) = Nothing
        Try
            If (filterCollection IsNot Nothing) AndAlso (filterCollection.Length > 0) Then
                listFilters = New List(Of CLS_TemplateFilters_Detail)
                For Each det In filterCollection
                    listFilters.Add(det)
                Next
            End If
            strTotal = GenerateFilterString(listFilters, UseBrackets)
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TEMPLATEFILTERS.GenerateFilterString: {0}", ex.Message)
            System.Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return strTotal
    End Function

    ''' <summary>
    ''' Passes the check straight to the data layer and rethrows any failure with this method's name
    ''' prefixed.
    ''' </summary>
    Public Shared Function FilterisValidforTemplate(ByVal FilterId As Integer, ByVal TemplateId As Integer) As Boolean
        Try
            Return (eBOOK.DataLayer.InternalBooks.CLS_TemplateFilters.FilterisValidforTemplate(FilterId, TemplateId))
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TemplateFilters.FilterisValidforTemplate: {0}", ex.Message)
            System.Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Uses FilterCfg as a search template: only properties that differ from a newly constructed
    ''' instance are copied into the data-layer query, so values left at their defaults apply no
    ''' criterion. Text properties are compared trimmed and case-insensitive.
    ''' </summary>
    Public Shared Function FindBy(ByVal FilterCfg As CLS_TemplateFilters) As List(Of CLS_TemplateFilters)
        Dim FilterColl As List(Of CLS_TemplateFilters) = Nothing
        Try
            If FilterCfg IsNot Nothing Then
                Dim DefFilter As New CLS_TemplateFilters
                Dim lColl As List(Of eBOOK.DataLayer.InternalBooks.CLS_TemplateFilters)
                Dim NewFilter As New eBOOK.DataLayer.InternalBooks.CLS_TemplateFilters
                With FilterCfg
                    If .FilterDescription.Trim.ToUpper <> DefFilter.FilterDescription.Trim.ToUpper Then NewFilter.FilterDescription = .FilterDescription
                    If .FilterId <> DefFilter.FilterId Then NewFilter.FilterId = .FilterId
                    If .FilterSelection.Trim.ToUpper <> DefFilter.FilterSelection.Trim.ToUpper Then NewFilter.FilterSelection = .FilterSelection
                    If .ModifiedQuery <> DefFilter.ModifiedQuery Then NewFilter.ModifiedQuery = .ModifiedQuery
                    If .TemplateId <> DefFilter.TemplateId Then NewFilter.TemplateId = .TemplateId
                End With
                ' Every record found is loaded again through the record constructor. When nothing
                ' is found the result is Nothing, not an empty list.
                lColl = eBOOK.DataLayer.InternalBooks.CLS_TemplateFilters.FindBy(NewFilter)
                If lColl IsNot Nothing Then
                    If lColl.Count > 0 Then
                        FilterColl = New List(Of CLS_TemplateFilters)
                        For Each NewFilter In lColl
                            FilterColl.Add(New CLS_TemplateFilters(NewFilter))
                        Next
                        Return FilterColl
                    End If
                End If
            Else
                ' A Nothing template is rejected. This message, like every error here, is logged
                ' and then rethrown unchanged.
                Throw New Exception("CLS_TemplateFilters.FindBy: No recibí correctamente una referencia del objecto CLS_SubSet")
            End If
        Catch ex As Exception
            Console.WriteLine("CLS_TemplateFilters.FindBy: " + ex.Message)
            Throw ex
        End Try
        Return FilterColl
    End Function

    ''' <summary>
    ''' The lookups below pass the request straight to the data layer, with no error handling of
    ''' their own.
    ''' </summary>
    Public Shared Function GetSimpleHelpByTemplate(ByVal TemplateId As Integer) As DataTable
        Return (eBOOK.DataLayer.InternalBooks.CLS_TemplateFilters.GetSimpleHelpByTemplate(TemplateId))
    End Function

    Public Shared Function GetSimpleHelpTable() As DataTable
        Return (eBOOK.DataLayer.InternalBooks.CLS_TemplateFilters.GetSimpleHelpTable())
    End Function

    Public Shared Function GetFilterId(ByVal FilterDescription As String) As Integer
        Return (eBOOK.DataLayer.InternalBooks.CLS_TemplateFilters.GetFilterId(FilterDescription))
    End Function

	Public Shared Function GetSimpleHelpTableActualizarProyectobyBiblioteca() As DataTable
		Return (eBOOK.DataLayer.InternalBooks.CLS_TemplateFilters.GetSimpleHelpTableActualizarProyectobyBiblioteca())
	End Function


#End Region

#Region " Interface Implementation "

    ''' <summary>
    ''' Propiedad que indica la descripción del contenido del libro de información.
    ''' </summary>
    ''' <value></value>
    ''' <remarks>Este atributo debe ser usado al obtener los atributos del objeto para ser visualizados en algún control grafico.</remarks>
    Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
        Get
            Return m_BookDescription
        End Get
    End Property

    ''' <summary>
    ''' Propiedad que indica la versión actual de la Estructura de los datos.
    ''' </summary>
    ''' <value></value>
    ''' <remarks>Este valor debe estar registrado en la DB en la Tabla de Include_Headers EBOOK.</remarks>
    Public ReadOnly Property Version() As String Implements IInternalBook.Version
        Get
            Return m_Version
        End Get
    End Property

    ''' <summary>
    ''' Propiedad que Indica si este libro de información soporta Headers.
    ''' </summary>
    ''' <value></value>
    ''' <remarks>Esta propiedad determina si el libro soportara headers o no, debe ser manejado con cuidado.</remarks>
    Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return m_FixedTableName
        End Get
    End Property

    ''' <summary>
    ''' Describes the stored layout for the generic book screens. The header fields (SectionType E)
    ''' get screen coordinates 5,5 to 5,65 stepping by 20 and letters A and B. The detail fields
    ''' (SectionType D) get no coordinates and take letters C to F only where set. TabIndex rises by
    ''' 4 within each section, starting again at 0 for the details.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        Dim collfields As BusinessLayer.CLS_Template_Field_Collection = Nothing
        Try
            collfields = New BusinessLayer.CLS_Template_Field_Collection
            Dim newfield As New CLS_Template_Fields
            With newfield
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Plantilla"
                .FieldName = "TemplateId"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Letter = "A"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 0
            End With
            collfields.Add(newfield)
            newfield = New CLS_Template_Fields
            With newfield
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Filtro"
                .FieldName = "FilterString"
                .FieldType = "TEXTO"
                .isMandatory = True
                ' Text fields carry explicit lengths, here 4000 for the filter string and 1000 for
                ' the description and for defvalue.
                .Length = 4000
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 4
            End With
            collfields.Add(newfield)
            newfield = New CLS_Template_Fields
            With newfield
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Descripción"
                .FieldName = "FilterDescrip"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 1000
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 8
            End With
            collfields.Add(newfield)
            newfield = New CLS_Template_Fields
            With newfield
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Modificado"
                .FieldName = "ModifiedQuery"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 0
                .Letter = "B"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 12
            End With
            collfields.Add(newfield)
            newfield = New CLS_Template_Fields
            With newfield
                .Description = "Variable"
                .FieldName = "VariableName"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 50
                .Read_Only = True
                .SectionType = "D"c
                .TabIndex = 0
            End With
            collfields.Add(newfield)
            newfield = New CLS_Template_Fields
            With newfield
                .Description = "Compara"
                .FieldName = "Compara"
                .FieldType = "TEXTO"
                .Length = 20
                .isMandatory = True
                .Read_Only = True
                .SectionType = "D"c
                .TabIndex = 4
            End With
            collfields.Add(newfield)
            newfield = New CLS_Template_Fields
            With newfield
                .Description = "Descripción Campo"
                .FieldName = "FieldDesc"
                .FieldType = "TEXTO"
                .Length = 50
                .isMandatory = True
                .Read_Only = True
                .SectionType = "D"c
                .TabIndex = 8
            End With
            collfields.Add(newfield)
            newfield = New CLS_Template_Fields
            With newfield
                .Description = "Nombre Campo"
                .FieldName = "dbfieldname"
                .FieldType = "TEXTO"
                .Length = 50
                .isMandatory = True
                .Read_Only = True
                .SectionType = "D"c
                .TabIndex = 12
            End With
            collfields.Add(newfield)
            newfield = New CLS_Template_Fields
            With newfield
                .Description = "Tipo"
                .FieldName = "fieldbooktype"
                .FieldType = "TEXTO"
                .Length = 20
                .isMandatory = True
                .Read_Only = True
                .SectionType = "D"c
                .TabIndex = 16
            End With
            collfields.Add(newfield)
            newfield = New CLS_Template_Fields
            With newfield
                .Description = "Sección"
                .FieldName = "Sec_Type"
                .FieldType = "TEXTO"
                .Length = 8
                .isMandatory = True
                .Read_Only = True
                .SectionType = "D"c
                .TabIndex = 20
            End With
            collfields.Add(newfield)
            newfield = New CLS_Template_Fields
            With newfield
                .Description = "Operador"
                .FieldName = "Operator"
                .FieldType = "TEXTO"
                .Length = 30
                .isMandatory = True
                .Read_Only = True
                .SectionType = "D"c
                .TabIndex = 24
            End With
            collfields.Add(newfield)
            newfield = New CLS_Template_Fields
            With newfield
                .Description = "Valor"
                .FieldName = "defvalue"
                .FieldType = "TEXTO"
                .Length = 1000
                .isMandatory = True
                .Read_Only = True
                .SectionType = "D"c
                .TabIndex = 28
            End With
            collfields.Add(newfield)
            newfield = New CLS_Template_Fields
            With newfield
                .Description = "Preguntar"
                .FieldName = "ask"
                .FieldType = "NUMERO"
                .Letter = "C"
                .isMandatory = True
                .Read_Only = True
                .SectionType = "D"c
                .TabIndex = 32
            End With
            collfields.Add(newfield)
            newfield = New CLS_Template_Fields
            With newfield
                .Description = "Variable Entorno"
                .FieldName = "EnvironmentVariable"
                .FieldType = "NUMERO"
                .Letter = "D"
                .isMandatory = True
                .Read_Only = True
                .SectionType = "D"c
                .TabIndex = 36
            End With
            collfields.Add(newfield)
            newfield = New CLS_Template_Fields
            With newfield
                .Description = "Id Ayuda"
                .Documentation = "Id de la ayuda que se usará para este filtro."
                .FieldName = "FieldHelpId"
                .FieldType = "NUMERO"
                .Letter = "E"
                ' FieldHelpId and Obligatorio are the only fields marked not mandatory;
                ' Obligatorio also gets a default of 0.
                .isMandatory = False
                .Read_Only = True
                .SectionType = "D"c
                .TabIndex = 40
            End With
            collfields.Add(newfield)
            newfield = New CLS_Template_Fields
            With newfield
                .Description = "Obligatorio"
                .Documentation = "si el filtro es obligatorio."
                .FieldName = "Obligatorio"
                .FieldType = "SINO"
                .Letter = "F"
                .isMandatory = False
                .Read_Only = True
                .SectionType = "D"c
                .TabIndex = 44
                ' CStr(0) gives the string 0 as the default for this SINO field.
                .DefaultValue = CStr(0)
            End With
            collfields.Add(newfield)
            Return collfields
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TEMPLATEFILTERS.GetTemplateFieldStruct: {0}", ex.Message)
            System.Console.WriteLine(msg)
            ' Wraps the error with this method's name, so callers get a new exception without the
            ' original stack trace.
            Throw New Exception(msg)
        End Try
    End Function

#End Region

End Class
End Namespace
