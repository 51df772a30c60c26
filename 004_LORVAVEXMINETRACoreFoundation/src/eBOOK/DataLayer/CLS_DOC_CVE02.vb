' Maps rows of the dbDoc_Cve02 table to CLS_TemplateFieldInfo objects and back. It builds SQL text
' by concatenation and runs it through SqlHelper against the connection string held by the
' instance. Writes go through the script builders GetInsertScript and GetUpdateScript, whose text
' Insert and Update extend with a trailing select so that one ExecuteScalar call returns the new
' identity or a row count. Reads hand each DataRow to the private GetEntityObject(Row) mapper,
' while FindBy and SimpleHelp_FindBy turn the non-default properties of a sample object into a
' WHERE filter. Every public method writes a failure to the console and rethrows it as a new
' Exception whose message is prefixed with the class and method name.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects

Namespace eBOOK.DataLayer
''' <summary>
''' Data access for one kind of template field record, the rows of dbDoc_Cve02, each represented in
''' memory as a CLS_TemplateFieldInfo whose FieldType is "CLAVE". Instances hold no state other than
''' the connection string, so one instance can serve any number of calls in any order.
''' </summary>
Public Class CLS_DOC_CVE02

#Region "Properties"

    ''' <summary>
    ''' Connection string passed to every SqlHelper call in this class. It stays Nothing unless the
    ''' constructor finds a configured value or a caller assigns one through ConnectionString.
    ''' </summary>
    Private m_ConnectionString As String
    Public Property ConnectionString As String
        Get
            Return m_ConnectionString
        End Get
        Set(value As String)
            m_ConnectionString = value
        End Set
    End Property

#End Region

#Region "Constructores"

    ''' <summary>
    ''' Copies the system connection string from the global configuration only when the
    ''' configuration object exists and its string is non-empty. Otherwise ConnectionString is left
    ''' unset, and a caller must assign it before running any query here.
    ''' </summary>
    Public Sub New()
        If (LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)) Then
            ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        End If
    End Sub

#End Region


#Region "Set"

    ''' <summary>
    ''' Builds a single INSERT statement for one field and returns it without executing it. Boolean
    ''' properties are stored in two styles: o_clave, unico and rel_def get '1' or '0', while llave,
    ''' password, oculto, sololectura, funcionautomatica and ActualizaChecka get 'Si' or 'No'.
    ''' TemplateId is written to both cve_doc and plantilla, and FieldName to both nom_col and
    ''' nombre. Numeric properties are concatenated without quotes. The statement ends in a
    ''' semicolon so that Insert can append another statement to it.
    ''' </summary>
    Protected Friend Overridable Function GetInsertScript(FieldInfo As CLS_TemplateFieldInfo) As String

        If Not FieldInfo Is Nothing Then

            With FieldInfo
                ' The column list and the values list are positional and must stay in the same
                ' order. For example, the first value, TemplateId, lands in cve_doc, and the 35th,
                ' the ActualizaChecka flag, lands in ActualizaChecka. Adding a column means adding
                ' its value at the matching position in both lists, or every later value shifts
                ' into the wrong column.
                Return "insert into dbDoc_Cve02 (cve_doc, clave, c_clave, o_clave, coord_x, coord_y, tipo_sec, idx_tab, width, nom_col, " _
                     & "cmp_padre, cmp_filtro, plantilla, cmp_binding, llave, tab_bng, password, oculto, tabpassword, webservice, " _
                     & "unico, sololectura, cmpbase, rel_def, nombre, documentacion, validacionesp, funcionesp, funcionautomatica, " _
                     & "defvalue, page_index, environmentvariable, [DisplayFormat], ActualizaChecka" _
                     & ", [FunctionInParameters], [FunctionOutParameters]" _
                     & ") " _
                     & "values (" & .TemplateId & ", '" & eBook.ModFunciones.sqlEscape(.Description) & "', " & .HelpId & ", '" & IIf(.IsMandatory, "1", "0") & "', " & .Coord_X & ", " & .Coord_Y & ", '" & eBook.ModFunciones.sqlEscape(.SectionType) & "', " & .TabIndex & ", " & .Width & ", '" & eBook.ModFunciones.sqlEscape(.FieldName) & "', " _
                     & "'" & eBook.ModFunciones.sqlEscape(.ParentField) & "', '" & eBook.ModFunciones.sqlEscape(.FilterField) & "', " & .TemplateId & ", '" & eBook.ModFunciones.sqlEscape(.BindingField) & "', '" & IIf(.IsKeyField, "Si", "No") & "', " & .BindingTable & ", '" & IIf(.IsPassword, "Si", "No") & "', '" & IIf(.Hide, "Si", "No") & "', " & .PasswordTable & ", '" & eBook.ModFunciones.sqlEscape(.WebService) & "', " _
                     & "'" & IIf(.Unique, "1", "0") & "', '" & IIf(.ReadOnly, "Si", "No") & "', '" & .BaseField & "', '" & IIf(.Definitive, "1", "0") & "', '" & eBook.ModFunciones.sqlEscape(.FieldName) & "', '" & eBook.ModFunciones.sqlEscape(.Documentation) & "', '" & eBook.ModFunciones.sqlEscape(.SpecialValidation) & "', '" & eBook.ModFunciones.sqlEscape(.SpecialFunction) & "', " _
                     & "'" & IIf(.AutomaticSpecialFunction, "Si", "No") & "', '" & eBook.ModFunciones.sqlEscape(.DefaultValue) & "', " & .PageIndex & ", " & .EnvironmentVariable & ", '" & eBook.ModFunciones.sqlEscape(.DisplayFormat) & "', '" & IIf(.ActualizaChecka, "Si", "No") & "'" _
                     & ", '" & eBook.ModFunciones.sqlEscape(.FunctionInParameters) & "', '" & eBook.ModFunciones.sqlEscape(.FunctionOutParameters) & "'" _
                     & ");"
            End With

        Else
            ' This method has no Try block, so the exception reaches the caller as is. When called
            ' from Insert, Insert's handler adds its own prefix to the message.
            Throw New Exception("No recibí la configuración del campo clave.")
        End If

    End Function
    Public Function Insert(FieldInfo As CLS_TemplateFieldInfo) As Integer
        Try
            ' Both statements are sent in one string so that they run on the same connection,
            ' which @@identity needs in order to see the value just generated.
            Dim SqlQuery As String = $"{GetInsertScript(FieldInfo)} select @@identity as Id;"

            Return SqlHelper.ExecuteScalar(SqlQuery, ConnectionString)
        Catch ex As Exception
            ' The message carries the method name in front of the original text. A null FieldInfo,
            ' for example, surfaces as "CLS_DOC_CVE02.Insert: No recibí la configuración del campo
            ' clave."
            Dim msg As String = $"CLS_DOC_CVE02.Insert: {ex.Message}"
            System.Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Returns a script of two UPDATE statements separated by vbCrLf, without running it. The first
    ''' statement rewrites every column of the row whose natural key (cve_doc, tipo_sec, nombre)
    ''' equals TemplateId, SectionType and FieldName, not a row chosen by id_cve02. The second
    ''' copies a smaller set of columns to rows with the same nombre and tipo_sec in every template
    ''' whose dbconf_doc.plantillapadre points at this template. Neither statement sets
    ''' ActualizaChecka, so that column keeps its stored value.
    ''' </summary>
    Public Function GetUpdateScript(FieldInfo As CLS_TemplateFieldInfo) As String
        Try

            ' Throwing inside the Try routes the error through the handler below, so the caller
            ' sees it prefixed with "CLS_DOC_CVE02.GetUpdateScript: ".
            If (FieldInfo Is Nothing) Then Throw New Exception("No recibi la informacion del campo clave.")

            With FieldInfo
                ' The key columns are assigned the same values the WHERE clause matches on, so the
                ' row still satisfies that key after the first statement. The second statement's
                ' subquery can therefore find it. Propagation example: TemplateId 10, with
                ' templates 11 and 12 whose plantillapadre is 10. The subquery yields 10 only if
                ' template 10 has this field, and then the matching rows of 11 and 12 receive the
                ' description, help id, parent, filter, binding, key, password, web service,
                ' unique, definitive, documentation, validation and function values. Coordinates,
                ' tab index, width, hidden, read-only, default value, page index, environment
                ' variable, display format and cmpbase are not propagated.
                Dim SqlQuery As String = "update dbDoc_Cve02 set " _
                    & "cve_doc = " & .TemplateId & ", " _
                    & "clave = '" & eBook.ModFunciones.sqlEscape(.Description) & "', " _
                    & "c_clave = " & .HelpId & ", " _
                    & "o_clave = '" & IIf(.IsMandatory, 1, 0) & "', " _
                    & "coord_x = " & .Coord_X & ", " _
                    & "coord_y = " & .Coord_Y & ", " _
                    & "tipo_sec = '" & eBook.ModFunciones.sqlEscape(.SectionType) & "', " _
                    & "idx_tab = " & .TabIndex & ", " _
                    & "width = " & .Width & ", " _
                    & "nom_col = '" & eBook.ModFunciones.sqlEscape(.FieldName) & "', " _
                    & "cmp_padre = '" & eBook.ModFunciones.sqlEscape(.ParentField) & "', " _
                    & "cmp_filtro = '" & eBook.ModFunciones.sqlEscape(.FilterField) & "', " _
                    & "plantilla = " & .TemplateId & ", " _
                    & "cmp_binding = '" & eBook.ModFunciones.sqlEscape(.BindingField) & "', " _
                    & "llave = '" & IIf(.IsKeyField, "Si", "No") & "', " _
                    & "tab_bng = " & .BindingTable & ", " _
                    & "password = '" & IIf(.IsPassword, "Si", "No") & "', " _
                    & "oculto = '" & IIf(.Hide, "Si", "No") & "', " _
                    & "tabpassword = " & .PasswordTable & ", " _
                    & "webservice = '" & eBook.ModFunciones.sqlEscape(.WebService) & "', " _
                    & "unico = '" & IIf(.Unique, "1", "0") & "', " _
                    & "sololectura = '" & IIf(.ReadOnly, "Si", "No") & "', " _
                    & "cmpbase = '" & .BaseField & "', " _
                    & "rel_def = '" & IIf(.Definitive, "1", "0") & "', " _
                    & "nombre = '" & eBook.ModFunciones.sqlEscape(.FieldName) & "', " _
                    & "documentacion = '" & eBook.ModFunciones.sqlEscape(.Documentation) & "', " _
                    & "validacionesp = '" & eBook.ModFunciones.sqlEscape(.SpecialValidation) & "', " _
                    & "funcionesp = '" & eBook.ModFunciones.sqlEscape(.SpecialFunction) & "', " _
                    & "funcionautomatica = '" & IIf(.AutomaticSpecialFunction, "SI", "NO") & "', " _
                    & "defvalue = '" & eBook.ModFunciones.sqlEscape(.DefaultValue) & "', " _
                    & "page_index = " & .PageIndex & ", " _
                    & "EnvironmentVariable = " & .EnvironmentVariable & ", " _
                    & "[DisplayFormat] = '" & eBook.ModFunciones.sqlEscape(.DisplayFormat) & "', " _
                    & "[FunctionInParameters] = '" & eBook.ModFunciones.sqlEscape(.FunctionInParameters) & "', " _
                    & "[FunctionOutParameters] = '" & eBook.ModFunciones.sqlEscape(.FunctionOutParameters) & "' " _
                    & "WHERE CVE_DOC = " & .TemplateId & " AND TIPO_SEC = '" & eBook.ModFunciones.sqlEscape(.SectionType) & "' AND NOMBRE = '" & eBook.ModFunciones.sqlEscape(.FieldName) & "'; " & vbCrLf _
                    & "update dbDoc_Cve02 SET clave = '" & eBook.ModFunciones.sqlEscape(.Description) & "', O_CLAVE='" & IIf(.IsMandatory, 1, 0) & "', " _
                        & "C_CLAVE = " & .HelpId & ", " _
                        & "CMP_PADRE = '" & eBook.ModFunciones.sqlEscape(.ParentField) & "', " _
                        & "CMP_FILTRO = '" & eBook.ModFunciones.sqlEscape(.FilterField) & "', " _
                        & "CMP_BINDING = '" & eBook.ModFunciones.sqlEscape(.BindingField) & "', " _
                        & "LLAVE = '" & IIf(.IsKeyField, "Si", "No") & "', " _
                        & "TAB_BNG = " & .BindingTable & ", " _
                        & "PASSWORD = '" & IIf(.IsPassword, "Si", "No") & "', " _
                        & "TABPASSWORD = " & .PasswordTable & ", " _
                        & "WEBSERVICE = '" & eBook.ModFunciones.sqlEscape(.WebService) & "', " _
                        & "UNICO = '" & IIf(.Unique, 1, 0) & "', " _
                        & "REL_DEF = " & IIf(.Definitive, 1, 0) & ", " _
                        & "DOCUMENTACION = '" & eBook.ModFunciones.sqlEscape(.Documentation) & "', " _
                        & "VALIDACIONESP = '" & eBook.ModFunciones.sqlEscape(.SpecialValidation) & "', " _
                        & "FUNCIONESP = '" & eBook.ModFunciones.sqlEscape(.SpecialFunction) & "', " _
                        & "FUNCIONAUTOMATICA = '" & IIf(.AutomaticSpecialFunction, "Si", "No") & "', " _
                        & "[FunctionInParameters] = '" & eBook.ModFunciones.sqlEscape(.FunctionInParameters) & "', " _
                        & "[FunctionOutParameters] = '" & eBook.ModFunciones.sqlEscape(.FunctionOutParameters) & "' " _
                    & "where nombre = '" & eBook.ModFunciones.sqlEscape(.FieldName) & "' and tipo_sec = '" & eBook.ModFunciones.sqlEscape(.SectionType) & "' " _
                        & "and cve_doc in (select cve_doc from dbconf_doc where plantillapadre in (select cve_doc from dbDOC_CVE02 WHERE CVE_DOC = " & .TemplateId & " AND TIPO_SEC = '" & eBook.ModFunciones.sqlEscape(.SectionType) & "' AND NOMBRE = '" & eBook.ModFunciones.sqlEscape(.FieldName) & "')); " & vbCrLf

                ' The caller decides how to execute the text. Update appends a count query to it,
                ' and other callers can batch it with further statements.
                Return SqlQuery
            End With
        Catch ex As Exception
            Dim msg As String = $"CLS_DOC_CVE02.GetUpdateScript: {ex.Message}"
            System.Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function
    ''' <summary>
    ''' Produces the same two statements as the single-argument overload, plus an
    ''' ActualizaChecka='Si' condition. The condition applies to the direct update and to the inner
    ''' subquery that confirms the field exists in the parent template. The child rows reached
    ''' through dbconf_doc are not tested for the flag themselves. Example: if the parent row for
    ''' TemplateId 10 has ActualizaChecka 'No', the first statement matches nothing and the subquery
    ''' is empty, so the script changes no rows at all.
    ''' </summary>
    Public Function GetUpdateScript(FieldInfo As CLS_TemplateFieldInfo, byCheckaModule As Boolean) As String
        Try

            If (FieldInfo Is Nothing) Then Throw New Exception("No recibi la informacion del campo clave.")

            With FieldInfo
                ' Apart from the appended ActualizaChecka condition, the column assignments are
                ' identical to the other overload. A column added to one should be added to both,
                ' or the two paths will write different sets of columns.
                Dim SqlQuery As String = "update dbDoc_Cve02 set " _
                    & "cve_doc = " & .TemplateId & ", " _
                    & "clave = '" & eBook.ModFunciones.sqlEscape(.Description) & "', " _
                    & "c_clave = " & .HelpId & ", " _
                    & "o_clave = '" & IIf(.IsMandatory, 1, 0) & "', " _
                    & "coord_x = " & .Coord_X & ", " _
                    & "coord_y = " & .Coord_Y & ", " _
                    & "tipo_sec = '" & eBook.ModFunciones.sqlEscape(.SectionType) & "', " _
                    & "idx_tab = " & .TabIndex & ", " _
                    & "width = " & .Width & ", " _
                    & "nom_col = '" & eBook.ModFunciones.sqlEscape(.FieldName) & "', " _
                    & "cmp_padre = '" & eBook.ModFunciones.sqlEscape(.ParentField) & "', " _
                    & "cmp_filtro = '" & eBook.ModFunciones.sqlEscape(.FilterField) & "', " _
                    & "plantilla = " & .TemplateId & ", " _
                    & "cmp_binding = '" & eBook.ModFunciones.sqlEscape(.BindingField) & "', " _
                    & "llave = '" & IIf(.IsKeyField, "Si", "No") & "', " _
                    & "tab_bng = " & .BindingTable & ", " _
                    & "password = '" & IIf(.IsPassword, "Si", "No") & "', " _
                    & "oculto = '" & IIf(.Hide, "Si", "No") & "', " _
                    & "tabpassword = " & .PasswordTable & ", " _
                    & "webservice = '" & eBook.ModFunciones.sqlEscape(.WebService) & "', " _
                    & "unico = '" & IIf(.Unique, "1", "0") & "', " _
                    & "sololectura = '" & IIf(.ReadOnly, "Si", "No") & "', " _
                    & "cmpbase = '" & .BaseField & "', " _
                    & "rel_def = '" & IIf(.Definitive, "1", "0") & "', " _
                    & "nombre = '" & eBook.ModFunciones.sqlEscape(.FieldName) & "', " _
                    & "documentacion = '" & eBook.ModFunciones.sqlEscape(.Documentation) & "', " _
                    & "validacionesp = '" & eBook.ModFunciones.sqlEscape(.SpecialValidation) & "', " _
                    & "funcionesp = '" & eBook.ModFunciones.sqlEscape(.SpecialFunction) & "', " _
                    & "funcionautomatica = '" & IIf(.AutomaticSpecialFunction, "SI", "NO") & "', " _
                    & "defvalue = '" & eBook.ModFunciones.sqlEscape(.DefaultValue) & "', " _
                    & "page_index = " & .PageIndex & ", " _
                    & "EnvironmentVariable = " & .EnvironmentVariable & ", " _
                    & "[DisplayFormat] = '" & eBook.ModFunciones.sqlEscape(.DisplayFormat) & "', " _
                    & "[FunctionInParameters] = '" & eBook.ModFunciones.sqlEscape(.FunctionInParameters) & "', " _
                    & "[FunctionOutParameters] = '" & eBook.ModFunciones.sqlEscape(.FunctionOutParameters) & "' " _
                    & "WHERE CVE_DOC = " & .TemplateId & " AND TIPO_SEC = '" & eBook.ModFunciones.sqlEscape(.SectionType) & "' AND NOMBRE = '" & eBook.ModFunciones.sqlEscape(.FieldName) & "'" _
                    & " AND ActualizaChecka='Si' " _
                    & "; " & vbCrLf _
                    & "update dbDoc_Cve02 SET clave = '" & eBook.ModFunciones.sqlEscape(.Description) & "', O_CLAVE='" & IIf(.IsMandatory, 1, 0) & "', " _
                        & "C_CLAVE = " & .HelpId & ", " _
                        & "CMP_PADRE = '" & eBook.ModFunciones.sqlEscape(.ParentField) & "', " _
                        & "CMP_FILTRO = '" & eBook.ModFunciones.sqlEscape(.FilterField) & "', " _
                        & "CMP_BINDING = '" & eBook.ModFunciones.sqlEscape(.BindingField) & "', " _
                        & "LLAVE = '" & IIf(.IsKeyField, "Si", "No") & "', " _
                        & "TAB_BNG = " & .BindingTable & ", " _
                        & "PASSWORD = '" & IIf(.IsPassword, "Si", "No") & "', " _
                        & "TABPASSWORD = " & .PasswordTable & ", " _
                        & "WEBSERVICE = '" & eBook.ModFunciones.sqlEscape(.WebService) & "', " _
                        & "UNICO = '" & IIf(.Unique, 1, 0) & "', " _
                        & "REL_DEF = " & IIf(.Definitive, 1, 0) & ", " _
                        & "DOCUMENTACION = '" & eBook.ModFunciones.sqlEscape(.Documentation) & "', " _
                        & "VALIDACIONESP = '" & eBook.ModFunciones.sqlEscape(.SpecialValidation) & "', " _
                        & "FUNCIONESP = '" & eBook.ModFunciones.sqlEscape(.SpecialFunction) & "', " _
                        & "FUNCIONAUTOMATICA = '" & IIf(.AutomaticSpecialFunction, "Si", "No") & "', " _
                        & "[FunctionInParameters] = '" & eBook.ModFunciones.sqlEscape(.FunctionInParameters) & "', " _
                        & "[FunctionOutParameters] = '" & eBook.ModFunciones.sqlEscape(.FunctionOutParameters) & "' " _
                    & "where nombre = '" & eBook.ModFunciones.sqlEscape(.FieldName) & "' and tipo_sec = '" & eBook.ModFunciones.sqlEscape(.SectionType) & "' " _
                        & "and cve_doc in (select cve_doc from dbconf_doc where plantillapadre in (select cve_doc from dbDOC_CVE02 WHERE CVE_DOC = " & .TemplateId & " AND TIPO_SEC = '" & eBook.ModFunciones.sqlEscape(.SectionType) & "' AND NOMBRE = '" & eBook.ModFunciones.sqlEscape(.FieldName) & "'" _
                    & " AND ActualizaChecka='Si' " _
                    & ")); " & vbCrLf

                ' Returned unexecuted, like the other overload, so the caller controls when and
                ' how the script runs.
                Return SqlQuery

            End With
        Catch ex As Exception
            Dim msg As String = $"CLS_DOC_CVE02.GetUpdateScript: {ex.Message}"
            System.Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function
    ''' <summary>
    ''' Runs the single-argument update script followed by a count of rows that match the natural
    ''' key after the updates. The returned number counts rows that exist with that key, not rows
    ''' whose values changed. A field missing from the template gives 0, an existing one gives 1
    ''' whether or not anything differed, and child-template rows updated by propagation are not
    ''' counted.
    ''' </summary>
    Public Function Update(FieldInfo As CLS_TemplateFieldInfo) As Integer
        Try
            ' The script from GetUpdateScript ends in vbCrLf, so the count query starts on a new
            ' line of the same batch. A null FieldInfo makes GetUpdateScript throw before the
            ' string is complete. The error then carries both prefixes: "CLS_DOC_CVE02.Update:
            ' CLS_DOC_CVE02.GetUpdateScript: ...".
            Dim SqlQuery As String = $"{GetUpdateScript(FieldInfo)}select count(*) as Modificados from dbDoc_Cve02 WHERE CVE_DOC = {FieldInfo.TemplateId} AND TIPO_SEC = '{eBook.ModFunciones.sqlEscape(FieldInfo.SectionType)}' AND NOMBRE = '{eBook.ModFunciones.sqlEscape(FieldInfo.FieldName)}';"
            Return SqlHelper.ExecuteScalar(SqlQuery, ConnectionString)
        Catch ex As Exception
            Dim msg As String = $"CLS_DOC_CVE02.Update: {ex.Message}"
            System.Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    Public Function Delete(Id As Integer) As Integer
        Try
            Dim SqlQuery As String = $"delete dbDoc_Cve02 where id_cve02 = {Id}; select @@rowcount as borrados;"

            Return SqlHelper.ExecuteScalar(SqlQuery, ConnectionString)

        Catch ex As Exception
            Dim msg As String = $"CLS_DOC_CVE02.Delete: {ex.Message}"
            System.Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

#End Region

#Region "Get"

    ''' <summary>
    ''' Loads one field by id_cve02. It returns Nothing when the query yields no table or no rows,
    ''' and otherwise maps only the first row.
    ''' </summary>
    Public Function GetEntityObject(Id_Cve02 As Integer) As CLS_TemplateFieldInfo
        Try
            Dim SqlQuery As String = "select * from dbDoc_Cve02 where id_cve02 = " & Id_Cve02
            Dim Tabla As DataTable = SqlHelper.ExecuteDatatable(SqlQuery, ConnectionString)

            If (Tabla IsNot Nothing AndAlso Tabla.Rows.Count > 0) Then
                ' The DataRow overload does the column-to-property mapping, so both the single
                ' lookup and FindBy produce objects built the same way.
                Return GetEntityObject(Tabla.Rows.Item(0))
            End If
        Catch ex As Exception
            Dim msg As String = $"CLS_DOC_CVE02.GetEntityObject: {ex.Message}"
            System.Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        ' Reached only when no row matched, because every mapped result is returned inside the Try
        ' and every failure is rethrown.
        Return Nothing
    End Function

    ''' <summary>
    ''' Converts a full dbDoc_Cve02 row into a CLS_TemplateFieldInfo. Every column named below must
    ''' exist in the row, which is why callers select "*". Nullable numeric columns are guarded with
    ''' IsDBNull and otherwise keep the defaults of a new object. Text columns go through ToString,
    ''' which turns DBNull into an empty string. Flags are only ever set to True: o_clave, unico and
    ''' rel_def must equal "1", and the Si/No columns are compared case-insensitively with "SI", so
    ''' "Si", "SI" and "si" all count.
    ''' </summary>
    Private Function GetEntityObject(Row As DataRow) As CLS_TemplateFieldInfo
        Try
            If (Not Row Is Nothing) Then
                Dim Clave As New CLS_TemplateFieldInfo

                With Clave
                    If (Not IsDBNull(Row("id_cve02"))) Then .Id = Row("id_cve02")
                    ' FieldType is not read from the table. Every object produced here is tagged
                    ' "CLAVE".
                    .FieldType = "CLAVE"
                    If (Not IsDBNull(Row("cve_doc"))) Then .TemplateId = Row("cve_doc")
                    .Description = Row("clave").ToString.Trim
                    If (Not IsDBNull(Row("c_clave"))) Then .HelpId = Row("c_clave")
                    If (Row("o_clave").ToString.Trim = "1") Then .IsMandatory = True
                    If (Not IsDBNull(Row("coord_x"))) Then .Coord_X = Row("coord_x")
                    If (Not IsDBNull(Row("coord_y"))) Then .Coord_Y = Row("coord_y")
                    ' CChar keeps only the first character of the trimmed tipo_sec, so a stored
                    ' "AB" becomes "A".
                    .SectionType = CChar(Row("tipo_sec").ToString.Trim)
                    If (Not IsDBNull(Row("idx_tab"))) Then .TabIndex = Row("idx_tab")
                    If (Not IsDBNull(Row("width"))) Then .Width = Row("width")
                    .ParentField = Row("cmp_padre").ToString.Trim
                    .FilterField = Row("cmp_filtro").ToString.Trim
                    .BindingField = Row("cmp_binding").ToString.Trim
                    If (Row("llave").ToString.Trim.ToUpper = "SI") Then .IsKeyField = True
                    If (Not IsDBNull(Row("tab_bng"))) Then .BindingTable = Row("tab_bng")
                    If (Row("password").ToString.Trim.ToUpper = "SI") Then .IsPassword = True
                    If (Row("oculto").ToString.Trim.ToUpper = "SI") Then .Hide = True
                    If (Row("ActualizaChecka").ToString.Trim.ToUpper = "SI") Then .ActualizaChecka = True
                    If (Not IsDBNull(Row("tabpassword"))) Then .PasswordTable = Row("tabpassword")
                    .WebService = Row("webservice").ToString.Trim
                    If (Row("unico").ToString.Trim = "1") Then .Unique = True
                    If (Row("sololectura").ToString.Trim.ToUpper = "SI") Then .ReadOnly = True
                    ' Val reads the leading numeric part of the text and yields 0 when there is
                    ' none, so "12abc" becomes 12 and an empty or NULL cmpbase becomes 0 before
                    ' CInt.
                    .BaseField = CInt(Val(Row("cmpbase").ToString.Trim))
                    If (Row("rel_def").ToString.Trim = "1") Then .Definitive = True
                    .FieldName = Row("nombre").ToString.Trim
                    .Documentation = Row("documentacion").ToString.Trim
                    .SpecialValidation = Row("validacionesp").ToString.Trim
                    .SpecialFunction = Row("funcionesp").ToString.Trim
                    If (Row("funcionautomatica").ToString.Trim.ToUpper = "SI") Then .AutomaticSpecialFunction = True
                    .DefaultValue = Row("defvalue").ToString.Trim
                    If (Not IsDBNull(Row("page_index"))) Then .PageIndex = Row("page_index")
                    ' The stored number is cast directly to the eVariable enumeration. A number
                    ' with no named member still produces an enum value holding that number.
                    If (Not IsDBNull(Row("EnvironmentVariable"))) Then .EnvironmentVariable = CType(Row("EnvironmentVariable"), CLS_EnvironmentVariables.eVariable)
                    .DisplayFormat = Row("DisplayFormat").ToString.Trim
                    .FunctionInParameters = Row("FunctionInParameters").ToString.Trim
                    .FunctionOutParameters = Row("FunctionOutParameters").ToString.Trim
                End With

                ' The new object is returned only after all columns have been read. Any missing
                ' column aborts the mapping through the handler below.
                Return Clave

            Else
                Throw New Exception("No recibí la información para inicializar el campo.")
            End If
        Catch ex As Exception
            ' The prefix names GetData rather than GetEntityObject, so that text is what appears
            ' in logs for mapping failures.
            Dim msg As String = $"CLS_DOC_CVE02.GetData: {ex.Message}"
            System.Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Query by example. A freshly constructed CLS_TemplateFieldInfo supplies the default values,
    ''' and each listed property of Clave that differs from its default adds an equality condition
    ''' joined with "and". Text comparisons against the defaults ignore case. Boolean flags,
    ''' ReadOnly, Hide, WebService, DisplayFormat and the function parameter properties never become
    ''' conditions. If nothing differs, no WHERE clause is added and the whole table is returned.
    ''' Example: TemplateId 10 and FieldName "Total" produce "select * from dbDoc_cve02  where
    ''' cve_doc = 10 and nombre = 'Total'".
    ''' </summary>
    Public Function FindBy(Clave As CLS_TemplateFieldInfo) As List(Of CLS_TemplateFieldInfo)
        Try
            If (Not Clave Is Nothing) Then
                Dim BaseClave As New CLS_TemplateFieldInfo
                Dim Filtro As String = ""

                ' Each line nests a single-line If: the outer test decides whether the property
                ' takes part, and the inner test adds " and " only when the filter already holds a
                ' condition. The first condition appended therefore never starts with "and".
                If (Clave.HelpId <> BaseClave.HelpId) Then If (Filtro.Trim = String.Empty) Then Filtro += "c_clave = " & Clave.HelpId Else Filtro += " and c_clave = " & Clave.HelpId
                ' Text values are embedded in quotes after doubling each apostrophe, so O'Brien is
                ' written as 'O''Brien'.
                If (String.Compare(Clave.Description, BaseClave.Description, True) <> 0) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("Clave = '{0}'", Replace(Clave.Description, "'", "''")) Else Filtro += String.Format(" and Clave = '{0}'", Replace(Clave.Description, "'", "''"))
                If (String.Compare(Clave.BindingField, BaseClave.BindingField, True) <> 0) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("cmp_binding = '{0}'", Replace(Clave.BindingField, "'", "''")) Else Filtro += String.Format(" and cmp_binding = '{0}'", Replace(Clave.BindingField, "'", "''"))
                If (String.Compare(Clave.FilterField, BaseClave.FilterField, True) <> 0) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("cmp_filtro = '{0}'", Replace(Clave.FilterField, "'", "''")) Else Filtro += String.Format(" and cmp_filtro = '{0}'", Replace(Clave.FilterField, "'", "''"))
                If (String.Compare(Clave.ParentField, BaseClave.ParentField, True) <> 0) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("cmp_padre = '{0}'", Replace(Clave.ParentField, "'", "''")) Else Filtro += String.Format(" and cmp_padre = '{0}'", Replace(Clave.ParentField, "'", "''"))
                If (Clave.BaseField <> BaseClave.BaseField) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("cmpbase = '{0}'", Clave.BaseField) Else Filtro += String.Format(" and cmpbase = '{0}'", Clave.BaseField)
                If (Clave.Coord_X <> BaseClave.Coord_X) Then If (Filtro.Trim = String.Empty) Then Filtro += "coord_x = " & Clave.Coord_X Else Filtro += " and coord_x = " & Clave.Coord_X
                If (Clave.Coord_Y <> BaseClave.Coord_Y) Then If (Filtro.Trim = String.Empty) Then Filtro += "coord_y = " & Clave.Coord_Y Else Filtro += " and coord_y = " & Clave.Coord_Y
                If (Clave.TemplateId <> BaseClave.TemplateId) Then If (Filtro.Trim = String.Empty) Then Filtro += "cve_doc = " & Clave.TemplateId Else Filtro += " and cve_doc = " & Clave.TemplateId
                ' DefaultValue is first checked for Nothing, so a sample whose DefaultValue is
                ' Nothing adds no defvalue condition.
                If (Clave.DefaultValue IsNot Nothing) Then If (String.Compare(Clave.DefaultValue, BaseClave.DefaultValue, True) <> 0) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("defvalue = '{0}'", Replace(Clave.DefaultValue, "'", "''")) Else Filtro += String.Format(" and defvalue = '{0}'", Replace(Clave.DefaultValue, "'", "''"))
                If (String.Compare(Clave.Documentation, BaseClave.Documentation, True) <> 0) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("documentacion = '{0}'", Replace(Clave.Documentation, "'", "''")) Else Filtro += String.Format(" and documentacion = '{0}'", Replace(Clave.Documentation, "'", "''"))
                If (String.Compare(Clave.SpecialFunction, BaseClave.SpecialFunction, True) <> 0) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("funcionesp = '{0}'", Replace(Clave.SpecialFunction, "'", "''")) Else Filtro += String.Format(" and funcionesp = '{0}'", Replace(Clave.SpecialFunction, "'", "''"))
                If (String.Compare(Clave.SpecialValidation, BaseClave.SpecialValidation, True) <> 0) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("validacionesp = '{0}'", Replace(Clave.SpecialValidation, "'", "''")) Else Filtro += String.Format(" and validacionesp = '{0}'", Replace(Clave.SpecialValidation, "'", "''"))
                If (Clave.Id <> BaseClave.Id) Then If (Filtro.Trim = String.Empty) Then Filtro += "id_cve02 = " & Clave.Id Else Filtro += " and id_cve02 = " & Clave.Id
                If (Clave.TabIndex <> BaseClave.TabIndex) Then If (Filtro.Trim = String.Empty) Then Filtro += "idx_tab = " & Clave.TabIndex Else Filtro += " and idx_tab = " & Clave.TabIndex
                If (String.Compare(Clave.FieldName, BaseClave.FieldName, True) <> 0) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("nombre = '{0}'", Replace(Clave.FieldName, "'", "''")) Else Filtro += String.Format(" and nombre = '{0}'", Replace(Clave.FieldName, "'", "''"))
                If (Clave.PageIndex <> BaseClave.PageIndex) Then If (Filtro.Trim = String.Empty) Then Filtro += "page_index = " & Clave.PageIndex Else Filtro += " and page_index = " & Clave.PageIndex
                If (Clave.BindingTable <> BaseClave.BindingTable) Then If (Filtro.Trim = String.Empty) Then Filtro += "tab_bng = " & Clave.BindingTable Else Filtro += " and tab_bng = " & Clave.BindingTable
                If (Clave.PasswordTable <> BaseClave.PasswordTable) Then If (Filtro.Trim = String.Empty) Then Filtro += "tabpassword = " & Clave.PasswordTable Else Filtro += " and tabpassword = " & Clave.PasswordTable
                If (Clave.SectionType <> BaseClave.SectionType) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("tipo_sec = '{0}'", Replace(Clave.SectionType, "'", "''")) Else Filtro += String.Format(" and tipo_sec = '{0}'", Replace(Clave.SectionType, "'", "''"))
                If (Clave.Width <> BaseClave.Width) Then If (Filtro.Trim = String.Empty) Then Filtro += "width = " & Clave.Width Else Filtro += String.Format(" and width = '{0}'", Clave.Width)

                ' The keyword is added only when at least one condition was built, leaving a plain
                ' select of every row otherwise.
                If (Filtro.Trim <> String.Empty) Then Filtro = " where " & Filtro

                Dim SqlQuery As String = "select * from dbDoc_cve02 " & Filtro
                Dim Tabla As DataTable = SqlHelper.ExecuteDatatable(SqlQuery, ConnectionString)
                Dim List As New List(Of CLS_TemplateFieldInfo)

                If (Tabla IsNot Nothing AndAlso Tabla.Rows.Count > 0) Then
                    For Each row As DataRow In Tabla.Rows
                        ' Every returned row goes through the full mapper, so each list item has
                        ' all properties filled from its columns.
                        List.Add(GetEntityObject(row))
                    Next
                End If

                ' An empty list, not Nothing, is returned when the query finds no rows.
                Return List
            Else
                ' A null sample is only reported on the console. The method then falls through to
                ' return Nothing, whereas SimpleHelp_FindBy throws in the same case.
                Console.WriteLine("El objeto que se recibió no contiene referencia a objeto Doc_Cve02")
            End If
        Catch ex As Exception
            Dim msg As String = $"CLS_DOC_CVE02.FindBy: {ex.Message}"
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

        ' Callers must handle Nothing here, distinct from an empty list, which means the query ran
        ' and found no rows.
        Return Nothing
    End Function
    ''' <summary>
    ''' Builds exactly the same filter as FindBy but selects only id_cve02, clave, nombre, tipo_sec
    ''' and idx_tab, which keeps the result light for lookup lists. Only Id, Description, FieldName,
    ''' SectionType and TabIndex are filled in the returned objects, and every other property keeps
    ''' its constructor default. A null sample raises an exception instead of returning Nothing.
    ''' </summary>
    Public Function SimpleHelp_FindBy(Clave As CLS_TemplateFieldInfo) As List(Of CLS_TemplateFieldInfo)
        Try
            If (Not Clave Is Nothing) Then
                Dim BaseClave As New CLS_TemplateFieldInfo
                Dim Filtro As String = ""

                If (Clave.HelpId <> BaseClave.HelpId) Then If (Filtro.Trim = String.Empty) Then Filtro += "c_clave = " & Clave.HelpId Else Filtro += " and c_clave = " & Clave.HelpId
                If (String.Compare(Clave.Description, BaseClave.Description, True) <> 0) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("Clave = '{0}'", Replace(Clave.Description, "'", "''")) Else Filtro += String.Format(" and Clave = '{0}'", Replace(Clave.Description, "'", "''"))
                If (String.Compare(Clave.BindingField, BaseClave.BindingField, True) <> 0) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("cmp_binding = '{0}'", Replace(Clave.BindingField, "'", "''")) Else Filtro += String.Format(" and cmp_binding = '{0}'", Replace(Clave.BindingField, "'", "''"))
                If (String.Compare(Clave.FilterField, BaseClave.FilterField, True) <> 0) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("cmp_filtro = '{0}'", Replace(Clave.FilterField, "'", "''")) Else Filtro += String.Format(" and cmp_filtro = '{0}'", Replace(Clave.FilterField, "'", "''"))
                If (String.Compare(Clave.ParentField, BaseClave.ParentField, True) <> 0) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("cmp_padre = '{0}'", Replace(Clave.ParentField, "'", "''")) Else Filtro += String.Format(" and cmp_padre = '{0}'", Replace(Clave.ParentField, "'", "''"))
                If (Clave.BaseField <> BaseClave.BaseField) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("cmpbase = '{0}'", Clave.BaseField) Else Filtro += String.Format(" and cmpbase = '{0}'", Clave.BaseField)
                If (Clave.Coord_X <> BaseClave.Coord_X) Then If (Filtro.Trim = String.Empty) Then Filtro += "coord_x = " & Clave.Coord_X Else Filtro += " and coord_x = " & Clave.Coord_X
                If (Clave.Coord_Y <> BaseClave.Coord_Y) Then If (Filtro.Trim = String.Empty) Then Filtro += "coord_y = " & Clave.Coord_Y Else Filtro += " and coord_y = " & Clave.Coord_Y
                If (Clave.TemplateId <> BaseClave.TemplateId) Then If (Filtro.Trim = String.Empty) Then Filtro += "cve_doc = " & Clave.TemplateId Else Filtro += " and cve_doc = " & Clave.TemplateId
                If (Clave.DefaultValue IsNot Nothing) Then If (String.Compare(Clave.DefaultValue, BaseClave.DefaultValue, True) <> 0) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("defvalue = '{0}'", Replace(Clave.DefaultValue, "'", "''")) Else Filtro += String.Format(" and defvalue = '{0}'", Replace(Clave.DefaultValue, "'", "''"))
                If (String.Compare(Clave.Documentation, BaseClave.Documentation, True) <> 0) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("documentacion = '{0}'", Replace(Clave.Documentation, "'", "''")) Else Filtro += String.Format(" and documentacion = '{0}'", Replace(Clave.Documentation, "'", "''"))
                If (String.Compare(Clave.SpecialFunction, BaseClave.SpecialFunction, True) <> 0) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("funcionesp = '{0}'", Replace(Clave.SpecialFunction, "'", "''")) Else Filtro += String.Format(" and funcionesp = '{0}'", Replace(Clave.SpecialFunction, "'", "''"))
                If (String.Compare(Clave.SpecialValidation, BaseClave.SpecialValidation, True) <> 0) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("validacionesp = '{0}'", Replace(Clave.SpecialValidation, "'", "''")) Else Filtro += String.Format(" and validacionesp = '{0}'", Replace(Clave.SpecialValidation, "'", "''"))
                If (Clave.Id <> BaseClave.Id) Then If (Filtro.Trim = String.Empty) Then Filtro += "id_cve02 = " & Clave.Id Else Filtro += " and id_cve02 = " & Clave.Id
                If (Clave.TabIndex <> BaseClave.TabIndex) Then If (Filtro.Trim = String.Empty) Then Filtro += "idx_tab = " & Clave.TabIndex Else Filtro += " and idx_tab = " & Clave.TabIndex
                If (String.Compare(Clave.FieldName, BaseClave.FieldName, True) <> 0) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("nombre = '{0}'", Replace(Clave.FieldName, "'", "''")) Else Filtro += String.Format(" and nombre = '{0}'", Replace(Clave.FieldName, "'", "''"))
                If (Clave.PageIndex <> BaseClave.PageIndex) Then If (Filtro.Trim = String.Empty) Then Filtro += "page_index = " & Clave.PageIndex Else Filtro += " and page_index = " & Clave.PageIndex
                If (Clave.BindingTable <> BaseClave.BindingTable) Then If (Filtro.Trim = String.Empty) Then Filtro += "tab_bng = " & Clave.BindingTable Else Filtro += " and tab_bng = " & Clave.BindingTable
                If (Clave.PasswordTable <> BaseClave.PasswordTable) Then If (Filtro.Trim = String.Empty) Then Filtro += "tabpassword = " & Clave.PasswordTable Else Filtro += " and tabpassword = " & Clave.PasswordTable
                If (Clave.SectionType <> BaseClave.SectionType) Then If (Filtro.Trim = String.Empty) Then Filtro += String.Format("tipo_sec = '{0}'", Replace(Clave.SectionType, "'", "''")) Else Filtro += String.Format(" and tipo_sec = '{0}'", Replace(Clave.SectionType, "'", "''"))
                If (Clave.Width <> BaseClave.Width) Then If (Filtro.Trim = String.Empty) Then Filtro += "width = " & Clave.Width Else Filtro += String.Format(" and width = '{0}'", Clave.Width)

                If (Filtro.Trim <> String.Empty) Then Filtro = " where " & Filtro

                ' The column list matches the properties filled below. The full row mapper would
                ' fail on this narrow result, because it reads columns that are not selected.
                Dim SqlQuery As String = "select id_cve02, clave, nombre, tipo_sec, idx_tab from dbDoc_cve02 " & Filtro
                Dim Tabla As DataTable = SqlHelper.ExecuteDatatable(SqlQuery, ConnectionString)
                Dim List As New List(Of CLS_TemplateFieldInfo)

                If (Tabla IsNot Nothing AndAlso Tabla.Rows.Count > 0) Then
                    For Each row As DataRow In Tabla.Rows
                        ' BaseClave has already served as the default reference for building the
                        ' filter. From here on it is reused as a new instance for each row, so no
                        ' two list items share an object.
                        BaseClave = New CLS_TemplateFieldInfo
                        With BaseClave
                            .Id = row("id_cve02")
                            .Description = row("clave").ToString.Trim
                            .FieldName = row("nombre").ToString.Trim
                            ' As in the full mapper, only the first character of the trimmed
                            ' tipo_sec is kept.
                            .SectionType = CChar(row("tipo_sec").ToString.Trim)
                            ' idx_tab may be NULL, in which case TabIndex keeps its default.
                            If (Not IsDBNull(row("idx_tab"))) Then .TabIndex = row("idx_tab")
                        End With
                        List.Add(BaseClave)
                    Next
                End If

                ' Returns an empty list when no rows match, and never Nothing on this path.
                Return List

            Else
                ' Thrown inside the Try, so the caller receives it with the
                ' "CLS_DOC_CVE02.SimpleHelp_FindBy: " prefix added by the handler.
                Throw New Exception("El objeto que se recibió no contiene referencia a objeto Doc_Cve02")
            End If
        Catch ex As Exception
            Dim msg As String = $"CLS_DOC_CVE02.SimpleHelp_FindBy: {ex.Message}"
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

#End Region

End Class
End Namespace
