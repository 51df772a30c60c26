' Reads and writes subset configuration records kept in the book named by BookName: a header table
' with one row per subset and a detail table with that subset's processes, both located through
' CLS_MAESTRA. Lookups fetch header rows, map them to CLS_SubsetInfo through the DataRow overload
' of GetSubSetConfiguration, and for single-record lookups attach the detail rows mapped by
' GetSubsetProcessConfiguration. Insert and Update flatten a CLS_SubsetInfo and its processes into
' field/value lists passed to Functions.InsertinBook and Functions.UpdateinBook. Delete hides a
' record by negating its num_doc, and the code lookup, FindBy and both help tables keep only rows
' with num_doc > 0. All queries use the ConnectionString filled from the global configuration at
' construction, except Delete, which reads the global system connection string directly.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.DataLayer
Public Class CLS_Subset

#Region "Attributes"
    ''' <summary>
    ''' Book key used to look up both the header and detail table names and passed to the insert and
    ''' update helpers, so every method here works on the same pair of tables.
    ''' </summary>
    Public Const BookName As String = "SubSet_Sist"
#End Region

#Region "Properties"
    ''' <summary>
    ''' Cadena de conexión.
    ''' </summary>
    Dim m_ConnectionString As String
    ''' <summary>
    ''' Cadena de conexión
    ''' </summary>
    ''' <value>String</value>
    ''' <returns>String</returns>
    Public Property ConnectionString() As String
        Get
            Return Me.m_ConnectionString
        End Get
        Set(ByVal value As String)
            Me.m_ConnectionString = value
        End Set
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' Fills the connection string only when the global configuration exists and its system
    ''' connection string is non-empty; otherwise ConnectionString stays Nothing until a caller
    ''' assigns it, and every later CLS_MAESTRA and SqlHelper call receives that value.
    ''' </summary>
    Public Sub New()
        If Procnasa.Global.CONFIG IsNot Nothing Then
            If Not String.IsNullOrEmpty(Procnasa.Global.CONFIG.SystemConnectionString) Then
                Me.m_ConnectionString = Procnasa.Global.CONFIG.SystemConnectionString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Permite obtener la configuración de un subconjunto de acuerdo con el identificador que se pase como parametro.
    ''' </summary>
    Public Function GetSubSetConfiguration(ByVal Id As Integer) As CLS_SubsetInfo
        ' Stays Nothing when no header row has this num_doc, so callers must handle a Nothing
        ' result as "not found" rather than expect an exception.
        Dim Result As CLS_SubsetInfo = Nothing
        Dim Book As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
        ' The header table name is resolved on every call instead of being cached, so each lookup
        ' costs an extra round trip through CLS_MAESTRA before the main query runs.
        Dim Table As String = Book.GetHeaderTableName(CLS_Subset.BookName)
        If Not String.IsNullOrEmpty(Table) Then
            ' Unlike the Code overload, this query has no num_doc > 0 condition, so it matches the
            ' exact value passed. For example, after Delete(7) the row's num_doc is -7, and
            ' GetSubSetConfiguration(-7) still returns it.
            Dim Sql As String = String.Format("select * from {0} where num_doc = {1};", Table, Id)
            Dim Datos As DataTable = Procnasa.DataAccess.SqlHelper.ExecuteDatatable(Sql, Me.ConnectionString)
            If Datos IsNot Nothing Then
                If Datos.Rows.Count > 0 Then
                    ' Only the first returned row is mapped; the DataRow overload throws if it
                    ' gets Nothing, but here the row always exists because Rows.Count was checked.
                    Dim SubsetResult = Me.GetSubSetConfiguration(Datos.Rows(0))
                    If SubsetResult IsNot Nothing Then
                        ' Processes are loaded in a second query keyed by the mapped Id, so the
                        ' detail rows must carry the same num_doc as their header row.
                        SubsetResult.Processes = Me.GetSubsetProcessList(SubsetResult.Id)
                    End If
                    Result = SubsetResult
                Else
                    ' No hay datos
                End If
            End If
        Else
            ' An empty table name means the book is not configured, which is treated as an error
            ' rather than a "not found" result.
            Throw New Exception("No encontré la tabla de encabezado del book de subconjuntos.")
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Permite obtener la configuración de un subconjunto de acuerdo con el identificador que se pase como parametro.
    ''' </summary>
    Public Function GetSubSetConfiguration(ByVal Code As String) As CLS_SubsetInfo
        ' Same flow as the Id overload, except that the match is on Code and soft-deleted rows
        ' (num_doc <= 0) are excluded.
        Dim Result As CLS_SubsetInfo = Nothing
        Dim Book As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
        Dim Table As String = Book.GetHeaderTableName(CLS_Subset.BookName)
        If Not String.IsNullOrEmpty(Table) Then
            ' Nothing becomes an empty string and each single quote is doubled before the value is
            ' placed inside the quoted literal, e.g. a'b becomes 'a''b'.
            Dim Sql As String = String.Format("select * from {0} where Code = '{1}' and num_doc > 0;", Table, If(Code, String.Empty).Replace("'", "''"))
            Dim Datos As DataTable = Procnasa.DataAccess.SqlHelper.ExecuteDatatable(Sql, Me.ConnectionString)
            If Datos IsNot Nothing Then
                If Datos.Rows.Count > 0 Then
                    ' If several active rows share the same code, the first row the database
                    ' returns wins.
                    Dim SubsetResult = Me.GetSubSetConfiguration(Datos.Rows(0))
                    If SubsetResult IsNot Nothing Then
                        SubsetResult.Processes = Me.GetSubsetProcessList(SubsetResult.Id)
                    End If
                    Result = SubsetResult
                Else
                    ' No hay datos
                End If
            End If
        Else
            Throw New Exception("No encontré la tabla de encabezado del book de subconjuntos.")
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Returns the mapped process rows in query order. The list is empty, never Nothing, when the
    ''' subset has no processes, and an exception is thrown only when the detail table name cannot
    ''' be resolved.
    ''' </summary>
    Public Function GetSubsetProcessList(ByVal SubsetId As Integer) As List(Of CLS_SubsetProcessInfo)
        Dim Book As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
        ' Processes live in the detail table of the same book, so this uses GetDetailTableName
        ' rather than GetHeaderTableName.
        Dim Table As String = Book.GetDetailTableName(CLS_Subset.BookName)
        If Not String.IsNullOrEmpty(Table) Then
            ' Detail rows are linked to their subset through num_doc; SubsetId is the header's
            ' num_doc as mapped by the DataRow overload of GetSubSetConfiguration.
            Dim Sql As String = String.Format("select * from {0} where num_doc = {1};", Table, SubsetId)
            Dim Datos As DataTable = Procnasa.DataAccess.SqlHelper.ExecuteDatatable(Sql, Me.ConnectionString)
            Dim ResultList As New List(Of CLS_SubsetProcessInfo)
            If Datos IsNot Nothing Then
                If Datos.Rows.Count > 0 Then
                    For Each Row As DataRow In Datos.Rows
                        ResultList.Add(Me.GetSubsetProcessConfiguration(Row))
                    Next
                End If
            End If
            ' The list is created before the Nothing and row-count checks, so both "no data" cases
            ' return an empty list.
            Return ResultList
        Else
            Throw New Exception("No encontré la tabla de detalle del book de subconjuntos.")
        End If
    End Function

    ''' <summary>
    ''' Maps one detail row; the columns fullpath, processname, parameters, updatedataafter and
    ''' visible must exist in the row, otherwise DataRow.Item throws.
    ''' </summary>
    Public Function GetSubsetProcessConfiguration(ByVal Row As DataRow) As CLS_SubsetProcessInfo
        If Row IsNot Nothing Then
            Dim Result As New CLS_SubsetProcessInfo
            With Result
                ' DBNull.ToString() yields an empty string, so a null path or name becomes ""
                ' after Trim instead of raising an error.
                .FullPath = Row.Item("fullpath").ToString().Trim()
                .ProcessName = Row.Item("processname").ToString().Trim()
                ' Parameters are uppercased but not trimmed, and Insert and Update write them back
                ' as given, so values read after a save can differ in case from what was written.
                .Parameters = Row.Item("parameters").ToString().ToUpper()
                If Not IsDBNull(Row.Item("updatedataafter")) Then
                    ' Only the stored value 1 turns the flag on; 0, any other number or DBNull
                    ' leaves the property as the new instance had it. The same rule applies to
                    ' visible below and to every 0/1 flag in the header mapping.
                    If Row.Item("updatedataafter") = 1 Then
                        .UpdateAfterExecution = True
                    End If
                End If
                If Not IsDBNull(Row.Item("visible")) Then
                    If Row.Item("visible") = 1 Then
                        .Visible = True
                    End If
                End If
            End With
            Return Result
        Else
            Throw New Exception("No recibí el objeto de datos para obtener la configuración del proceso del subconjunto.")
        End If
    End Function

    ''' <summary>
    ''' Permite obtener la configuración de un subconjunto a partir de un DataRow.
    ''' </summary>
    Public Function GetSubSetConfiguration(ByVal Row As DataRow) As CLS_SubsetInfo
        ' Maps one header row to CLS_SubsetInfo without loading processes; the Id and Code
        ' overloads attach those afterwards, while FindBy returns items with whatever Processes
        ' the new instance holds.
        If Row IsNot Nothing Then
            Dim Result As New CLS_SubsetInfo
            With Result
                ' A null num_doc leaves Id at the instance default, which then flows into
                ' GetSubsetProcessList when called from the single-record lookups.
                If Not IsDBNull(Row.Item("num_doc")) Then
                    .Id = Row.Item("num_doc")
                End If
                ' Text columns go through ToString().Trim(), so DBNull becomes an empty string and
                ' padded values lose their spaces, e.g. "AB  " becomes "AB".
                .Code = Row.Item("Code").ToString().Trim()
                .Title = Row.Item("title").ToString().Trim()
                If Not IsDBNull(Row.Item("sourcetype")) Then
                    .SourceType = Row.Item("sourcetype")
                End If
                If Not IsDBNull(Row.Item("sourceid")) Then
                    .SourceId = Row.Item("sourceid")
                End If
                If Not IsDBNull(Row.Item("filterid")) Then
                    .FilterId = Row.Item("filterid")
                End If
                If Not IsDBNull(Row.Item("allownew")) Then
                    ' The flag is set only when the column holds 1, matching Insert and Update,
                    ' which write True as 1 and False as 0, so a save followed by a read keeps the
                    ' same value.
                    If Row.Item("allownew") = 1 Then
                        .AllowNew = True
                    End If
                End If
                If Not IsDBNull(Row.Item("allowedit")) Then
                    If Row.Item("allowedit") = 1 Then
                        .AllowEdit = True
                    End If
                End If
                If Not IsDBNull(Row.Item("displayexcelbutton")) Then
                    If Row.Item("displayexcelbutton") = 1 Then
                        .DisplayExcelButton = True
                    End If
                End If
                If Not IsDBNull(Row.Item("multiselect")) Then
                    If Row.Item("multiselect") = 1 Then
                        .MultiSelect = True
                    End If
                End If
                If Not IsDBNull(Row.Item("emailtemplate")) Then
                    .EmailTemplate = Row.Item("emailtemplate")
                End If
                If Not IsDBNull(Row.Item("displayemailbutton")) Then
                    If Row.Item("displayemailbutton") = 1 Then
                        .DisplayEmailButton = True
                    End If
                End If
                If Not IsDBNull(Row.Item("displaypreviewbutton")) Then
                    If Row.Item("displaypreviewbutton") = 1 Then
                        .DisplayPreviewButton = True
                    End If
                End If
                If Not IsDBNull(Row.Item("ReadOnly")) Then
                    If Row.Item("ReadOnly") = 1 Then
                        .ReadOnly = True
                    End If
                End If
                If Not IsDBNull(Row.Item("AllowDelete")) Then
                    If Row.Item("AllowDelete") = 1 Then
                        .AllowDelete = True
                    End If
                End If
                If Not IsDBNull(Row.Item("AllowEditOnGrid")) Then
                    If Row.Item("AllowEditOnGrid") = 1 Then
                        .AllowEditOnGrid = True
                    End If
                End If
                If Not IsDBNull(Row.Item("IdCicloDeFirmas")) Then
                    .IdCicloDeFirmas = Row.Item("IdCicloDeFirmas")
                End If
                If Not IsDBNull(Row.Item("PermisoABC")) Then
                    ' PermisoABC is converted explicitly with CInt, while the neighbouring numeric
                    ' columns rely on implicit conversion to the property type.
                    .PermisoABC = CInt(Row.Item("PermisoABC"))
                End If
                If Not IsDBNull(Row.Item("GenerateFile")) Then
                    .GenerateFile = Row.Item("GenerateFile")
                End If
                If Not IsDBNull(Row.Item("SourceTypeDetail")) Then
                    .SourceTypeDetail = Row.Item("SourceTypeDetail")
                End If
                If Not IsDBNull(Row.Item("SourceIdDetail")) Then
                    .SourceIdDetail = Row.Item("SourceIdDetail")
                End If
                If Not IsDBNull(Row.Item("SourceDetail")) Then
                    If Row.Item("SourceDetail") = 1 Then
                        .SourceDetail = True
                    End If
                End If
                ' Both relationship field names are read without a DBNull check; ToString turns a
                ' null into "", so these properties are never Nothing after mapping.
                .RelationShipFieldDet = Row.Item("RelationShipFieldDet").ToString().Trim()
                .RelationShipFieldEnc = Row.Item("RelationShipFieldEnc").ToString().Trim()
            End With
            Return Result
        Else
            Throw New Exception("No recibí un objeto de datos para poder obtener la configuración del subconjunto.")
        End If
    End Function

    ''' <summary>
    ''' Permite insertar un nuevo subconjunto
    ''' </summary>
    Public Function Insert(ByVal SubsetInfo As CLS_SubsetInfo) As Integer
        ' Builds one header field list and one field list per process, then lets
        ' Functions.InsertinBook write them. Whatever InsertinBook returns is handed back to the
        ' caller unchanged.
        Dim ResultId As Integer = 0
        If SubsetInfo IsNot Nothing Then
            Dim Values As New List(Of CLS_FieldValues)
            Dim Processes As New List(Of List(Of CLS_FieldValues))
            With SubsetInfo
                ' Code is the only header field tagged FieldType.Clave; every other value is Texto
                ' or Numero.
                Values.Add(New CLS_FieldValues("Code", .Code, FieldType.Clave))
                Values.Add(New CLS_FieldValues("Title", .Title, FieldType.Texto))
                Values.Add(New CLS_FieldValues("sourcetype", .SourceType, FieldType.Numero))
                Values.Add(New CLS_FieldValues("sourceid", .SourceId, FieldType.Numero))
                Values.Add(New CLS_FieldValues("filterid", .FilterId, FieldType.Numero))
                ' Boolean properties are stored as 1 or 0 so that the DataRow mapping, which
                ' checks for exactly 1, reads them back as the same value.
                Values.Add(New CLS_FieldValues("allownew", IIf(.AllowNew, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("allowedit", IIf(.AllowEdit, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("displayexcelbutton", IIf(.DisplayExcelButton, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("multiselect", IIf(.MultiSelect, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("displayemailbutton", IIf(.DisplayEmailButton, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("emailtemplate", .EmailTemplate, FieldType.Numero))
                Values.Add(New CLS_FieldValues("DisplayPreviewButton", IIf(.DisplayPreviewButton, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("ReadOnly", IIf(.ReadOnly, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("AllowDelete", IIf(.AllowDelete, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("AllowEditOnGrid", IIf(.AllowEditOnGrid, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("IdCicloDeFirmas", .IdCicloDeFirmas, FieldType.Numero))
                Values.Add(New CLS_FieldValues("PermisoABC", .PermisoABC, FieldType.Numero))
                ' GenerateFile is written as a 0/1 flag here, but the DataRow overload of
                ' GetSubSetConfiguration assigns the stored value directly instead of comparing it
                ' to 1.
                Values.Add(New CLS_FieldValues("GenerateFile", IIf(.GenerateFile, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("SourceTypeDetail", .SourceTypeDetail, FieldType.Numero))
                Values.Add(New CLS_FieldValues("SourceIdDetail", .SourceIdDetail, FieldType.Numero))
                Values.Add(New CLS_FieldValues("SourceDetail", IIf(.SourceDetail, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("RelationShipFieldDet", .RelationShipFieldDet, FieldType.Texto))
                Values.Add(New CLS_FieldValues("RelationShipFieldEnc", .RelationShipFieldEnc, FieldType.Texto))
                ' A Nothing or empty Processes list sends an empty detail list, so the header is
                ' written with no process rows.
                If .Processes IsNot Nothing Then
                    If .Processes.Count > 0 Then
                        ' Each process becomes its own list of five fields in a fixed order; the
                        ' outer list keeps the order of SubsetInfo.Processes.
                        For Each Process In .Processes
                            Dim ProcessValues As New List(Of CLS_FieldValues)
                            ProcessValues.Add(New CLS_FieldValues("ProcessName", Process.ProcessName, FieldType.Texto))
                            ProcessValues.Add(New CLS_FieldValues("fullpath", Process.FullPath, FieldType.Texto))
                            ProcessValues.Add(New CLS_FieldValues("parameters", Process.Parameters, FieldType.Texto))
                            ProcessValues.Add(New CLS_FieldValues("updatedataafter", IIf(Process.UpdateAfterExecution, 1, 0), FieldType.Numero))
                            ProcessValues.Add(New CLS_FieldValues("visible", IIf(Process.Visible, 1, 0), FieldType.Numero))
                            Processes.Add(ProcessValues)
                        Next
                    End If
                End If
            End With
            ' Header values and process rows go to the book helper in one call, together with the
            ' book key and this instance's connection string.
            ResultId = Functions.InsertinBook(CLS_Subset.BookName, Values, Processes, Me.ConnectionString)
        Else
            Throw New Exception("No recibí la información del subconjunto que desea insertar.")
        End If
        Return ResultId
    End Function

    ''' <summary>
    ''' Permite actualizar la información de un subconjunto.
    ''' </summary>
    Public Function Update(ByVal SubsetInfo As CLS_SubsetInfo) As Integer
        ' Sends the same header and process field lists as Insert, so a column added to one method
        ' must also be added to the other to keep both writes consistent.
        Dim ResultId As Integer = 0
        If SubsetInfo IsNot Nothing Then
            Dim Values As New List(Of Common.DataLayer.CLS_FieldValues)
            Dim Processes As New List(Of List(Of CLS_FieldValues))
            With SubsetInfo
                Values.Add(New CLS_FieldValues("Code", .Code, FieldType.Clave))
                Values.Add(New CLS_FieldValues("Title", .Title, FieldType.Texto))
                Values.Add(New CLS_FieldValues("sourcetype", .SourceType, FieldType.Numero))
                Values.Add(New CLS_FieldValues("sourceid", .SourceId, FieldType.Numero))
                Values.Add(New CLS_FieldValues("filterid", .FilterId, FieldType.Numero))
                Values.Add(New CLS_FieldValues("allownew", IIf(.AllowNew, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("allowedit", IIf(.AllowEdit, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("displayexcelbutton", IIf(.DisplayExcelButton, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("multiselect", IIf(.MultiSelect, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("displayemailbutton", IIf(.DisplayEmailButton, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("emailtemplate", .EmailTemplate, FieldType.Numero))
                Values.Add(New CLS_FieldValues("DisplayPreviewButton", IIf(.DisplayPreviewButton, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("ReadOnly", IIf(.ReadOnly, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("AllowDelete", IIf(.AllowDelete, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("AllowEditOnGrid", IIf(.AllowEditOnGrid, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("IdCicloDeFirmas", .IdCicloDeFirmas, FieldType.Numero))
                Values.Add(New CLS_FieldValues("PermisoABC", .PermisoABC, FieldType.Numero))
                Values.Add(New CLS_FieldValues("GenerateFile", IIf(.GenerateFile, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("SourceTypeDetail", .SourceTypeDetail, FieldType.Numero))
                Values.Add(New CLS_FieldValues("SourceIdDetail", .SourceIdDetail, FieldType.Numero))
                Values.Add(New CLS_FieldValues("SourceDetail", IIf(.SourceDetail, 1, 0), FieldType.Numero))
                Values.Add(New CLS_FieldValues("RelationShipFieldDet", .RelationShipFieldDet, FieldType.Texto))
                Values.Add(New CLS_FieldValues("RelationShipFieldEnc", .RelationShipFieldEnc, FieldType.Texto))
                If .Processes IsNot Nothing Then
                    If .Processes.Count > 0 Then
                        For Each Process In .Processes
                            Dim ProcessValues As New List(Of CLS_FieldValues)
                            ProcessValues.Add(New CLS_FieldValues("ProcessName", Process.ProcessName, FieldType.Texto))
                            ProcessValues.Add(New CLS_FieldValues("fullpath", Process.FullPath, FieldType.Texto))
                            ProcessValues.Add(New CLS_FieldValues("parameters", Process.Parameters, FieldType.Texto))
                            ProcessValues.Add(New CLS_FieldValues("updatedataafter", IIf(Process.UpdateAfterExecution, 1, 0), FieldType.Numero))
                            ProcessValues.Add(New CLS_FieldValues("visible", IIf(Process.Visible, 1, 0), FieldType.Numero))
                            Processes.Add(ProcessValues)
                        Next
                    End If
                End If
            End With
            ' Math.Abs turns a negative Id into its magnitude, e.g. -7 is passed as 7, so a subset
            ' read by its negated num_doc is addressed by the positive number.
            ResultId = Functions.UpdateinBook(CLS_Subset.BookName, Values, Processes, Math.Abs(SubsetInfo.Id), Me.ConnectionString)
        Else
            Throw New Exception("No recibí la información del subconjunto que desea insertar.")
        End If
        Return ResultId
    End Function

    ''' <summary>
    ''' Soft-deletes a subset by negating its num_doc instead of removing the row; its detail rows
    ''' are left untouched.
    ''' </summary>
    Public Function Delete(ByVal ConfigurationID As Integer) As Integer
        Dim Book As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
        Dim Table As String = Book.GetHeaderTableName(CLS_Subset.BookName)
        If Not String.IsNullOrEmpty(Table) Then
            ' Multiplying by -1 turns 7 into -7, which takes the row out of every query filtered
            ' on num_doc > 0. The trailing select @@RowCount returns the number of header rows the
            ' update changed.
            Dim Sql As String = String.Format("update {0} set num_doc = num_Doc * (-1) where {1} = {2}; select @@RowCount;", Table, "NUM_DOC", ConfigurationID)
            ' Runs on the global system connection string rather than on the ConnectionString
            ' property used by the other methods.
            Return Procnasa.DataAccess.SqlHelper.ExecuteScalar(Sql, Procnasa.Global.CONFIG.SystemConnectionString)
        Else
            ' No hay datos
        End If
    End Function

    ''' <summary>
    ''' Permite obtener un listado de objetos de configuración de acuerdo con la plantilla que se envíe como parámetro.
    ''' </summary>
    Public Function FindBy(ByVal SubSet As CLS_SubsetInfo) As List(Of CLS_SubsetInfo)
        ' Stays Nothing when the query returns no rows, so callers get Nothing rather than an
        ' empty list when nothing matches.
        Dim Result As List(Of CLS_SubsetInfo) = Nothing
        Try
            Dim Book As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
            Dim Table As String = Book.GetHeaderTableName(CLS_Subset.BookName)
            If SubSet IsNot Nothing Then
                If Not String.IsNullOrEmpty(Table) Then
                    Dim InstanceInfo As New CLS_SubsetInfo
                    ' Criteria start with the active-row filter, and a condition is added only for
                    ' each field whose value differs from a freshly constructed CLS_SubsetInfo, so
                    ' fields left at their defaults do not filter.
                    Dim CriteriaText As String = "(num_doc > 0)"
                    With SubSet
                        ' Numeric criteria are appended unquoted, e.g. a template with
                        ' EmailTemplate = 3 adds " and emailtemplate = 3".
                        If .EmailTemplate <> InstanceInfo.EmailTemplate Then
                            CriteriaText = CriteriaText & " and emailtemplate = " & .EmailTemplate
                        End If
                        If .FilterId <> InstanceInfo.FilterId Then
                            CriteriaText = CriteriaText & " and filterid = " & .FilterId
                        End If
                        If .Id <> InstanceInfo.Id Then
                            CriteriaText = CriteriaText & " and id = " & .Id
                        End If
                        If .SourceId <> InstanceInfo.SourceId Then
                            CriteriaText = CriteriaText & " and sourceid = " & .SourceId
                        End If
                        If .SourceType <> InstanceInfo.SourceType Then
                            CriteriaText = CriteriaText & " and sourcetype = " & .SourceType
                        End If
                        ' Title and Code are compared case-insensitively against the defaults.
                        ' When they differ, Nothing becomes an empty string and single quotes are
                        ' doubled before the value is quoted.
                        If String.Compare(.Title, InstanceInfo.Title, True) <> 0 Then
                            CriteriaText += String.Format(" and title = '{0}'", If(.Title, String.Empty).Replace("'", "''"))
                        End If
                        If String.Compare(.Code, InstanceInfo.Code, True) <> 0 Then
                            CriteriaText += String.Format(" and code = '{0}'", If(.Code, String.Empty).Replace("'", "''"))
                        End If
                        If .IdCicloDeFirmas <> InstanceInfo.IdCicloDeFirmas Then
                            CriteriaText += String.Format(" and {0} = {1} ", "IdCicloDeFirmas", .IdCicloDeFirmas)
                        End If
                        If .PermisoABC <> InstanceInfo.PermisoABC Then
                            CriteriaText += String.Format(" and {0} = {1} ", "PermisoABC", .PermisoABC)
                        End If
                        If .GenerateFile <> InstanceInfo.GenerateFile Then
                            CriteriaText += String.Format(" and {0} = {1} ", "GenerateFile", .GenerateFile)
                        End If
                    End With
                    ' The built criteria are wrapped in parentheses and num_doc > 0 is repeated.
                    ' For example, a template with only FilterId = 5 set gives "select * from T
                    ' where ((num_doc > 0) and filterid = 5) and num_doc > 0;".
                    CriteriaText = String.Format(" where ({0}) and num_doc > 0;", CriteriaText)
                    Dim Sql As String = String.Format("select * from {0}{1}", Table, CriteriaText)
                    Dim Datos As DataTable = Procnasa.DataAccess.SqlHelper.ExecuteDatatable(Sql, Me.ConnectionString)
                    Dim SubListResult As New List(Of CLS_SubsetInfo)
                    If Datos IsNot Nothing Then
                        ' Rows with a null num_doc are skipped, so the returned list can be
                        ' shorter than the row count, and the list is returned even if every row
                        ' was skipped.
                        If Datos.Rows.Count > 0 Then
                            For Each Row As DataRow In Datos.Rows
                                If Not IsDBNull(Row.Item("num_doc")) Then
                                    SubListResult.Add(Me.GetSubSetConfiguration(Row))
                                End If
                            Next
                            ' The list is assigned only inside the row-count check, which is what
                            ' makes an empty query result come back as Nothing.
                            Result = SubListResult
                        End If
                    End If
                Else
                    Throw New Exception("CLS_SUBSET.FindBy: No pude encontrar la tabla de encabezado.")
                End If
            Else
                Throw New Exception("CLS_SUBSET.FindBy: No recibí los parámetros completos")
            End If
        Catch ex As Exception
            ' Errors, including the two thrown above for a missing template or a missing table
            ' name, are written to the console and then rethrown to the caller.
            Console.WriteLine("CLS_SUBSET.FindBy: " + ex.Message)
            Throw ex
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Permite obtener la tabla de ayuda simple para los subconjuntos
    ''' </summary>
    Public Function GetSimpleHelpTable() As DataTable
        ' Returns Nothing, without throwing, when the header table name cannot be resolved; this
        ' differs from the single-record lookups, which raise an exception in that case.
        Dim Result As DataTable = Nothing
        Dim Book As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
        Dim Table As String = Book.GetHeaderTableName(CLS_Subset.BookName)
        If Not String.IsNullOrEmpty(Table) Then
            ' Only active subsets are listed, with just the three columns used for a simple
            ' picker, and in no stated order.
            Dim Sql As String = String.Format("select num_doc, title, Code from {0} where num_doc > 0;", Table)
            Result = Procnasa.DataAccess.SqlHelper.ExecuteDatatable(Sql, Me.ConnectionString)
        Else
            ' No hay datos
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Physically deletes rows from the detail table, unlike the negation Delete applies to header
    ''' rows.
    ''' </summary>
    Public Function DeleteProcess(ByVal ProcessId As Integer) As Integer
        Dim Book As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
        Dim Table As String = Book.GetDetailTableName(CLS_Subset.BookName)
        If Not String.IsNullOrEmpty(Table) Then
            ' The match is on num_doc, the same column GetSubsetProcessList uses to link processes
            ' to a subset, so every detail row sharing that value is removed at once.
            Dim Sql As String = String.Format("delete {0} where num_doc = {1};", Table, ProcessId)
            Return Procnasa.DataAccess.SqlHelper.ExecuteScalar(Sql, Me.ConnectionString)
        Else
            ' No hay datos
        End If
    End Function

    ''' <summary>
    ''' Permite obtener la tabla de ayuda simple para los subconjuntos actualizados por proyecto por biblioteca
    ''' </summary>
    Public Function GetSimpleHelpTableActualizarProyectobyBiblioteca() As DataTable
        ' Same behaviour as GetSimpleHelpTable, including returning Nothing when the table name is
        ' missing, but the result adds the source columns.
        Dim Result As DataTable = Nothing
        Dim Book As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
        Dim Table As String = Book.GetHeaderTableName(CLS_Subset.BookName)
        If Not String.IsNullOrEmpty(Table) Then
            ' SourceType and SourceId are added to the three columns of the simple help table,
            ' still limited to active rows with num_doc > 0.
            Dim Sql As String = String.Format("select num_doc, title, Code, SourceType, SourceId from {0} where num_doc > 0;", Table)
            Result = Procnasa.DataAccess.SqlHelper.ExecuteDatatable(Sql, Me.ConnectionString)
        Else
            ' No hay datos
        End If
        Return Result
    End Function

#End Region

End Class
End Namespace
