' Stores and loads saved filter definitions, each a header row plus ordered detail rows, in two
' tables whose names are resolved at run time from the catalog entry keyed by bookName. Insert and
' Update each build one SQL batch that writes the header and all detail lines from
' FilterCollection inside a transaction. The filter-id constructor runs GetFilterConfig, which
' fills the instance from GetFilterEnc and GetFilterCollection. The shared members search or list
' saved filters, check a filter against a template or its parent template, and join detail lines
' into a bracketed WHERE-style criteria string. All queries are built by string concatenation
' against the connection strings held in the global CONFIG object.
Namespace eBOOK.DataLayer.InternalBooks
''' <summary>
''' An instance mirrors one header row; FilterCollection holds its detail lines and is Nothing until
''' set or loaded.
''' </summary>
Public Class CLS_TemplateFilters

    ''' <summary>
    ''' Matched against dbconf_bloq.des_bloq to find the header and detail table names and the folio
    ''' counter used for new filters.
    ''' </summary>
    Public Const bookName As String = "TemplateFilters_Sist"

#Region "PROPIEDADES DE INSTANCIAS"

    Private m_FilterId As Integer

    Private m_TemplateId As Integer

    ''' <summary>
    ''' Only the first 4000 characters are saved by Insert and Update; FilterDescription is cut to
    ''' 1000 the same way.
    ''' </summary>
    Private m_FilterSelection As String = ""

    Private m_FilterDescription As String = ""

    Private m_ModifiedQuery As Boolean = False

    Private m_FilterCollection As List(Of CLS_TemplateFilters_Detail)

#End Region

#Region "CONSTRUCTORES"

    ''' <summary>
    ''' Leaves every field at its default; FindBy relies on these defaults to tell which criteria a
    ''' caller has set.
    ''' </summary>
    Sub New()
    End Sub

    ''' <summary>
    ''' Loads the saved filter with this num_doc. Load errors are only logged, so if no header is
    ''' found the instance keeps its defaults, including FilterId 0 rather than the requested id.
    ''' </summary>
    Sub New(filterid As Integer)
        GetFilterConfig(filterid)
    End Sub

#End Region

#Region "PROPERTIES"

    Public Property FilterId() As Integer
        Get
            Return m_FilterId
        End Get
        Set(ByVal Value As Integer)
            m_FilterId = Value
        End Set
    End Property

    Public Property TemplateId() As Integer
        Get
            Return m_TemplateId
        End Get
        Set(ByVal Value As Integer)
            m_TemplateId = Value
        End Set
    End Property

    Public Property FilterSelection() As String
        Get
            Return m_FilterSelection
        End Get
        Set(ByVal Value As String)
            m_FilterSelection = Value
        End Set
    End Property

    Public Property FilterDescription() As String
        Get
            Return m_FilterDescription
        End Get
        Set(ByVal Value As String)
            m_FilterDescription = Value
        End Set
    End Property

    Public Property ModifiedQuery() As Boolean
        Get
            Return m_ModifiedQuery
        End Get
        Set(ByVal Value As Boolean)
            m_ModifiedQuery = Value
        End Set
    End Property

    Public Property FilterCollection() As List(Of CLS_TemplateFilters_Detail)
        Get
            Return m_FilterCollection
        End Get
        Set(ByVal Value As List(Of CLS_TemplateFilters_Detail))
            m_FilterCollection = Value
        End Set
    End Property

#End Region

#Region "INSERT"

    ''' <summary>
    ''' Returns the new filter's num_doc, or 0 when the configuration or the catalog entry is
    ''' missing, because result keeps its default in those paths.
    ''' </summary>
    Function Insert() As Integer
        Dim result As Integer
        Dim dt As DataTable
        Dim sql As String
        Dim strTabEnc As String = ""
        Dim strTabDet As String = ""
        Dim strIniciales As String = ""

        Try
            ' Without a connection string nothing is sent, and the method returns 0 after a
            ' console message instead of throwing.
            If (LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing AndAlso LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString.Trim <> String.Empty) Then
                '1.- Obtenemos información referente al catálogo de Seciones
                sql = "select m.tab_enc, m.tab_det from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = '" & bookName & "' and interno = 1 and estatus = 'A';"
                ' The first catalog row supplies both table names; if either is blank after
                ' trimming, no insert is attempted.
                dt = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sql, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                If (dt IsNot Nothing AndAlso dt.Rows.Count > 0) Then
                    strTabEnc = dt.Rows(0)("tab_enc").ToString().Trim()
                    strTabDet = dt.Rows(0)("tab_det").ToString().Trim()

                    ' The user's initials are written only when a user with a non-blank login is
                    ' set; otherwise the usuario column gets an empty string.
                    If (LORVAVEX.EVRERA.GLOBAL.gUsuario IsNot Nothing AndAlso LORVAVEX.EVRERA.GLOBAL.gUsuario.Login.Trim <> String.Empty) Then
                        strIniciales = LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales
                    End If

                    If (strTabEnc.Trim <> String.Empty AndAlso strTabDet.Trim <> String.Empty) Then
                        '2.- Insertar el encabezado
                        sql = "declare @num_doc numeric(18,0) ;" & vbCrLf & _
                                "declare @cve_enc numeric(18,0) ;" & vbCrLf & _
                                "declare @cve_bloq numeric(18,0) ;" & vbCrLf & _
                                "select @cve_bloq = cve_bloq, @num_doc = fol_act from dbconf_bloq where des_bloq = '" & bookName & "' and estatus = 'A' and interno = 1; " & vbCrLf

                        ' The header takes its num_doc from the current fol_act folio read just
                        ' above, and @@identity then captures the new header key so every detail
                        ' row can point to it through cve_enc. Selection and description pass
                        ' through the escaping helper after Mid truncation, e.g. a 4500-character
                        ' selection keeps characters 1 to 4000.
                        sql &= "insert into " & strTabEnc & "(cve_bloq, num_doc, fha_alta, usuario, templateid, filterstring, filterdescrip, modifiedquery) values " & _
                               "(@cve_bloq, @num_doc, getdate(), '" & strIniciales & "', " & CStr(m_TemplateId) & ", '" & PROCNASA.Funciones.sqlEscape(Mid(m_FilterSelection, 1, 4000)) & "', '" & _
                               PROCNASA.Funciones.sqlEscape(Mid(m_FilterDescription, 1, 1000)) & "', " & IIf(m_ModifiedQuery, "1", "0") & "); " & vbCrLf & _
                               "select @cve_enc = @@identity ;" & vbCrLf

                        '3.- Insertar DEtalle
                        If (m_FilterCollection IsNot Nothing AndAlso m_FilterCollection.Count > 0) Then
                            ' Nothing entries in the collection are skipped, and an empty or
                            ' Nothing collection saves a header with no detail rows.
                            For Each linea In m_FilterCollection
                                If (linea IsNot Nothing) Then
                                    With linea
                                        ' Text columns have single quotes doubled and DefValue
                                        ' goes through the escaping helper; Ask and Obligatorio
                                        ' become 1 or 0, while EnvironmentVariable and FieldHelpId
                                        ' are appended unquoted.
                                        sql &= "insert into " & strTabDet & " (cve_bloq, cve_enc, num_doc, fha_alta, usuario, variablename, compara, fielddesc, dbfieldname, fieldbooktype, sec_type, operator, defvalue, ask, environmentvariable, FieldHelpId, Obligatorio) values " & _
                                                "(@cve_bloq, @cve_enc, @num_doc, getdate(), '" & strIniciales & "', '" & Replace(.VariableName, "'", "''") & "', '" & Replace(.Concatena, "'", "''") & "', '" & Replace(.FieldDescription, "'", "''") & "', '" & Replace(.FieldName, "'", "''") & "', '" & Replace(.FieldBookType, "'", "''") & "', '" & Replace(.SectionType, "'", "''") & "', '" & Replace(.Operator, "'", "''") & "', '" & PROCNASA.Funciones.sqlEscape(.DefValue) & "', " & IIf(.Ask, "1", "0") & ", " & .EnvironmentVariable & ", " & .FieldHelpId & ", " & IIf(.Obligatorio, "1", "0") & "); " & vbCrLf
                                    End With
                                End If
                            Next
                        End If

                        '3.- Actualizar Consecutivo
                        sql &= "update dbconf_bloq set fol_act = fol_act + 1 where cve_bloq = @cve_bloq ;" & vbCrLf

                        '4.- Retornar
                        sql &= "select @num_doc ; " & vbCrLf


                        ' Reading the folio, inserting the header and details and incrementing
                        ' fol_act travel as one batch inside begin tran/commit tran. For example
                        ' fol_act 41 gives the new filter num_doc 41, leaves fol_act at 42, and
                        ' the final select returns 41.
                        sql = "begin tran " & vbCrLf & sql & " commit tran"
                        ' ExecuteScalar takes the value of the trailing select @num_doc, which
                        ' becomes the return value.
                        result = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(sql, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    Else
                        Console.WriteLine("No encontré la información de encabezado y detalle.")
                    End If
                Else
                    Console.WriteLine("No encontré la información de encabezado y detalle.")
                End If
            Else
                Console.WriteLine("No recibí los parametros de conexión (CONFIG).")
            End If
        Catch ex As Exception
            ' Every failure is logged and rethrown as a new Exception whose message is prefixed
            ' with the class and method name.
            Dim msg As String = String.Format("CLS_TemplateFilters.Insert: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

        Return result
    End Function

#End Region

#Region "UPDATE"

    Function Update() As Integer
        Dim result As Integer
        Dim dt As DataTable
        Dim sql, tabEnc, tabDet As String
        Dim strIniciales As String = ""

        Try
            If (LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing AndAlso LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString.Trim <> String.Empty) Then
                '1.- Obtenemos información referente al catálogo de Seciones
                sql = "select m.tab_enc, m.tab_det from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = '" & bookName & "' and interno = 1 and estatus = 'A';"
                dt = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sql, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                If (dt IsNot Nothing AndAlso dt.Rows.Count > 0) Then
                    ' The header and detail table names are resolved from the catalog in the same
                    ' way as in Insert.
                    tabEnc = dt.Rows(0)("tab_enc").ToString().Trim()
                    tabDet = dt.Rows(0)("tab_det").ToString().Trim()

                    If (LORVAVEX.EVRERA.GLOBAL.gUsuario IsNot Nothing AndAlso LORVAVEX.EVRERA.GLOBAL.gUsuario.Login.Trim <> String.Empty) Then
                        strIniciales = LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales
                    End If

                    If (tabEnc.Trim <> String.Empty AndAlso tabDet.Trim <> String.Empty) Then
                        '2.- Update Encabezado
                        sql = "declare @cve_enc numeric(18,0) ;" & vbCrLf & _
                                "declare @cve_bloq numeric(18,0) ;" & vbCrLf & _
                                "declare @actualizado int ; " & vbCrLf & _
                                "select @cve_bloq = cve_bloq, @cve_enc = cve_enc from " & tabEnc & " where num_doc = " & Math.Abs(m_FilterId) & " ; " & vbCrLf
                        ' The lookup, the WHERE clause and the detail num_doc use
                        ' Math.Abs(m_FilterId), while SET writes m_FilterId as it stands; for
                        ' example FilterId -5 matches num_doc 5 and writes -5. The shared list
                        ' queries keep only num_doc > 0, so such a row drops out of them.
                        sql &= "update " & tabEnc & " set fha_cambio = getdate(), " & _
                                "ultimousr = '" & strIniciales & "', " & _
                                " num_doc = " & CStr(m_FilterId) & ", " & _
                                " filterstring = '" & PROCNASA.Funciones.sqlEscape(Mid(m_FilterSelection, 1, 4000)) & "', " & _
                                " filterdescrip = '" & PROCNASA.Funciones.sqlEscape(Mid(m_FilterDescription, 1, 1000)) & "', " & _
                                " templateid = " & CStr(m_TemplateId) & ", " & _
                                " modifiedquery = " & IIf(m_ModifiedQuery, "1", "0") & _
                                " where num_doc = " & Math.Abs(m_FilterId) & "; " & vbCrLf & _
                                " select @actualizado = @@rowcount ;" & vbCrLf

                        '3.- Borrar todo el detalle.
                        sql &= "delete " & tabDet & " where num_doc = " & Math.Abs(m_FilterId) & " ; " & vbCrLf

                        ' Detail rows are replaced, not merged: every detail row for the filter is
                        ' deleted first, so an empty or Nothing collection leaves the filter with
                        ' no details.
                        If (m_FilterCollection IsNot Nothing AndAlso m_FilterCollection.Count > 0) Then
                            For Each linea In m_FilterCollection
                                If (linea IsNot Nothing) Then
                                    With linea
                                        ' Reinserted rows reuse the cve_bloq and cve_enc read from
                                        ' the existing header, so they stay linked to the same
                                        ' header key.
                                        sql &= "insert into " & tabDet & " (cve_bloq, cve_enc, num_doc, fha_alta, usuario, variablename, compara, fielddesc, dbfieldname, fieldbooktype, sec_type, operator, defvalue, ask, environmentvariable, FieldHelpId,Obligatorio) values " & _
                                                "(@cve_bloq, @cve_enc, " & Math.Abs(m_FilterId) & ", getdate(), '" & strIniciales & "', '" & Replace(.VariableName, "'", "''") & "', '" & Replace(.Concatena, "'", "''") & "', '" & Replace(.FieldDescription, "'", "''") & "', '" & Replace(.FieldName, "'", "''") & "', '" & Replace(.FieldBookType, "'", "''") & "', '" & Replace(.SectionType, "'", "''") & "', '" & Replace(.Operator, "'", "''") & "', '" & PROCNASA.Funciones.sqlEscape(.DefValue) & "', " & IIf(.Ask, "1", "0") & ", " & .EnvironmentVariable & ", " & .FieldHelpId & "," & IIf(.Obligatorio, "1", "0") & "); " & vbCrLf
                                    End With
                                End If
                            Next
                        End If

                        '4.- Retornar
                        sql &= "select @actualizado ; " & vbCrLf


                        ' The header update, detail delete and reinserts run as one batch in a
                        ' single transaction, the same way as Insert.
                        sql = "begin tran " & vbCrLf & sql & " commit tran"
                        result = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(sql, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    Else
                        Console.WriteLine("No encontré la información de encabezado y detalle.")
                    End If
                Else
                    Console.WriteLine("No encontré la información de encabezado y detalle.")
                End If
            Else
                Console.WriteLine("No recibí los parametros de conexión (CONFIG).")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TEMPLATEFILTERS.Update: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

        Return result
    End Function

#End Region

#Region "GET_FOR_UPDATE"

    ''' <summary>
    ''' Fills the instance from the database. Exceptions are caught and logged, never thrown, so a
    ''' constructor call can return a partly filled object.
    ''' </summary>
    Private Sub GetFilterConfig(FilterId As Integer)
        Try
            Dim dt As DataTable
            dt = GetFilterEnc(FilterId)
            If (dt IsNot Nothing AndAlso dt.Rows.Count > 0) Then
                ' Nullable columns are copied only when not DBNull, so null values leave the field
                ' defaults (0, empty string, False) in place.
                If (Not IsDBNull(dt.Rows(0)("num_doc"))) Then m_FilterId = dt.Rows(0)("num_doc")
                If (Not IsDBNull(dt.Rows(0)("templateid"))) Then m_TemplateId = dt.Rows(0)("templateid")
                m_FilterSelection = dt.Rows(0)("filterstring").ToString().Trim()
                m_FilterDescription = dt.Rows(0)("filterdescrip").ToString().Trim()

                If (Not IsDBNull(dt.Rows(0)("modifiedquery"))) Then
                    ' Reads the flag directly when the column is typed Boolean; otherwise any
                    ' numeric value above zero counts as True. For example 2 gives True, while 0
                    ' or a non-numeric value leaves the default False.
                    If (GetType(Boolean).Equals(dt.Columns("modifiedquery").DataType)) Then
                        m_ModifiedQuery = dt.Rows(0)("modifiedquery")
                    Else
                        If (IsNumeric(dt.Rows(0)("modifiedquery")) AndAlso CInt(dt.Rows(0)("modifiedquery")) > 0) Then m_ModifiedQuery = True
                    End If
                End If

                ' Reloaded by id, so FilterCollection is Nothing when the filter has no detail
                ' rows.
                m_FilterCollection = GetFilterCollection(FilterId)
            Else
                Console.WriteLine("No encontré la información del filtro seleccionado.")
            End If
        Catch ex As Exception
            ' The log names the method where the exception arose, taken from TargetSite.
            Console.WriteLine("Error en la función CLS_TEMPLATEFILTERS.getFilterConfig(" & ex.TargetSite.Name & "): " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns every column of the header row or rows whose num_doc equals filter_id, possibly as
    ''' an empty table. Errors are logged and rethrown with a prefixed message.
    ''' </summary>
    Public Shared Function GetFilterEnc(filter_id As Integer) As DataTable
        Dim dt As DataTable = Nothing
        Try
            Dim tabEnc As String = Functions.GetHeaderTableName(bookName)
            Dim sql As String
            sql = "select * from " & tabEnc & " where num_doc = " & CStr(filter_id) & " order by num_doc; "
            dt = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sql, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TEMPLATEFILTERS.GetFilterEnc: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns the detail rows for filter_id ordered by iddet, and that order becomes the order of
    ''' FilterCollection.
    ''' </summary>
    Public Shared Function GetFilterDetail(filter_id As Integer) As DataTable
        Dim dt As DataTable = Nothing
        Dim tab_det As String
        Dim sql As String

        Try
            tab_det = Functions.GetDetailTableName(bookName)

            ' A blank detail table name is reported as an exception, which the catch below logs
            ' and wraps.
            If (tab_det.Trim() <> String.Empty) Then
                sql = "select * from " & tab_det & " where num_doc = " & CStr(filter_id) & " order by iddet; "
                dt = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sql, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            Else
                Throw New Exception("No encuentro la tabla de filtros, su proyecto necesita actualizarse. Favor de consultarlo con su administrador.")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_AddendaBAL.GetBookStructure: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Builds one detail object per detail row. Returns Nothing, not an empty list, when the filter
    ''' has no detail rows.
    ''' </summary>
    Public Shared Function GetFilterCollection(filter_id As Integer) As List(Of CLS_TemplateFilters_Detail)
        Dim tmpId As Integer = 0
        Dim result As List(Of CLS_TemplateFilters_Detail) = Nothing
        Dim filter As CLS_TemplateFilters_Detail
        Dim dt As DataTable
        Try
            dt = GetFilterDetail(filter_id)
            If (dt IsNot Nothing AndAlso dt.Rows.Count > 0) Then
                Dim listFilter As New List(Of CLS_TemplateFilters_Detail)
                For Each rowDbFilter As DataRow In dt.Rows
                    filter = New CLS_TemplateFilters_Detail

                    With filter
                        ' Id receives the owning filter's num_doc, so every object in one
                        ' collection has the same Id.
                        If (Not IsDBNull(rowDbFilter("num_doc"))) Then .Id = rowDbFilter("num_doc")
                        .VariableName = rowDbFilter("variablename").ToString().Trim()
                        ' The stored compara column feeds Concatena, which decides whether
                        ' GenerateFilterString joins this line with OR or AND.
                        .Concatena = rowDbFilter("compara").ToString().Trim()
                        .FieldDescription = rowDbFilter("fielddesc").ToString().Trim()
                        .FieldName = rowDbFilter("dbfieldname").ToString().Trim()
                        .FieldBookType = rowDbFilter("fieldbooktype").ToString().Trim()
                        .SectionType = rowDbFilter("sec_type").ToString().Trim()
                        .Operator = rowDbFilter("operator").ToString().Trim()
                        .DefValue = rowDbFilter("defvalue").ToString().Trim()
                        If (Not IsDBNull(rowDbFilter("ask"))) Then .Ask = rowDbFilter("ask")
                        If (Not IsDBNull(rowDbFilter("Obligatorio"))) Then .Obligatorio = rowDbFilter("Obligatorio")
                        If (Not IsDBNull(rowDbFilter("environmentvariable"))) Then .EnvironmentVariable = rowDbFilter("environmentvariable")
                        If (Not IsDBNull(rowDbFilter("FieldHelpId"))) Then .FieldHelpId = rowDbFilter("FieldHelpId")
                    End With

                    listFilter.Add(filter)
                Next

                ' The list is assigned only once every row has been mapped, so a failure on any
                ' row leaves result as Nothing before the rethrow.
                result = listFilter
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TEMPLATEFILTERS.GetFilterCollection: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Builds the condition for one field and returns an empty string when any argument is blank
    ''' after trimming. The field name is not bracketed here, unlike the array overload.
    ''' </summary>
    Private Shared Function GenerateFilterString(FieldBookType As String, dbFieldName As String, [operator] As String, defvalue As String) As String
        Dim strFilters As String = ""
        Dim filter As String = ""

        Try
            If (FieldBookType.Trim() <> String.Empty AndAlso dbFieldName.Trim() <> String.Empty AndAlso [operator].Trim() <> String.Empty AndAlso defvalue.Trim() <> String.Empty) Then
                Select Case FieldBookType.ToString().Trim().ToUpper()
                    Case "TEXTO", "CLAVE"
                        ' For TEXTO or CLAVE, "=" becomes a contains match and other operators
                        ' quote the value. For example ("TEXTO", "nombre", "=", "ab") gives nombre
                        ' LIKE '%ab%', and operator "<>" with value x gives nombre <>'x'.
                        strFilters &= dbFieldName.ToString().Trim() & " " & IIf([operator].ToString().Trim() = "=", "LIKE '%", [operator].ToString().Trim() & "'") & defvalue.ToString().Trim() & IIf([operator].ToString().Trim() = "=", "%'", "'")
                    Case "FECHA"
                        ' A FECHA value that IsDate rejects yields no condition at all rather than
                        ' an error.
                        If (IsDate(defvalue.Trim())) Then strFilters &= dbFieldName.ToString().Trim() & " " & [operator].ToString().Trim() & " '" & defvalue.ToString().Trim() & "'"
                    Case Else
                        ' Other types are treated as unquoted literals, e.g. total > 5.
                        strFilters &= dbFieldName.ToString().Trim() & " " & [operator].ToString().Trim() & " " & defvalue.ToString().Trim()
                End Select
            End If

            filter = strFilters

        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TEMPLATEFILTERS.GenerateFilterString: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return filter
    End Function

    ''' <summary>
    ''' Joins the usable detail lines into one condition wrapped in parentheses. It returns an empty
    ''' string when the array is Nothing or empty, or when no line produces a condition.
    ''' </summary>
    Friend Shared Function GenerateFilterString(filterCollection As CLS_TemplateFilters_Detail()) As String
        Dim strCriteria As String = ""
        Dim strFilters As String = ""

        Try
            If (filterCollection IsNot Nothing AndAlso filterCollection.Length > 0) Then
                For Each linea As CLS_TemplateFilters_Detail In filterCollection
                    strFilters = ""
                    ' A line is skipped when it is Nothing or when its field name, type, operator
                    ' or value is blank.
                    If (linea IsNot Nothing AndAlso linea.FieldName.Trim() <> "" AndAlso linea.FieldBookType.Trim() <> "" AndAlso linea.Operator.Trim() <> "" AndAlso linea.DefValue.Trim() <> "") Then
                        If (linea.FieldBookType.Trim().ToUpper() = "TEXTO" OrElse linea.FieldBookType.Trim().ToUpper() = "CLAVE") Then
                            ' An "=" on a TEXTO or CLAVE field becomes a contains match, with
                            ' single quotes in the value doubled; for example field Nombre with
                            ' value O'Neil gives [Nombre] LIKE '%O''Neil%'.
                            If (linea.Operator = "=") Then
                                strFilters = "[" & linea.FieldName & "] LIKE '%" & Replace(linea.DefValue, "'", "''") & "%'"
                            Else
                                strFilters = "[" & linea.FieldName & "] " & linea.Operator & " '" & Replace(linea.DefValue, "'", "''") & "'"
                            End If
                        ElseIf (linea.FieldBookType.Trim().ToUpper() = "FECHA") Then
                            ' A date that IsDate rejects leaves strFilters empty, so the line is
                            ' dropped from the criteria.
                            If (IsDate(linea.DefValue)) Then
                                strFilters = "[" & linea.FieldName & "] " & linea.Operator & " '" & Replace(linea.DefValue, "'", "''") & "'"
                            End If
                        Else
                            ' Any other type uses the value unquoted, e.g. [Total] > 5.
                            strFilters = "[" & linea.FieldName & "] " & linea.Operator & " " & linea.DefValue
                        End If

                        If (strFilters.Trim() <> "") Then
                            ' The first condition has no connector, so the Concatena of the first
                            ' kept line is ignored.
                            If (strCriteria.Trim() = "") Then
                                strCriteria &= strFilters
                            Else
                                ' Each later line uses its own Concatena: "O" in any case joins
                                ' with OR, and anything else, blank included, joins with AND. For
                                ' example TEXTO Nombre = ab followed by line "O", Total > 5 gives
                                ' ([Nombre] LIKE '%ab%' OR [Total] > 5).
                                If (linea.Concatena.Trim().ToUpper() = "O") Then
                                    strCriteria = strCriteria & " OR " & strFilters
                                Else
                                    strCriteria = strCriteria & " AND " & strFilters
                                End If
                            End If
                        End If
                    End If
                Next

                If (strCriteria.Trim() <> "") Then
                    ' With no added precedence, mixed OR and AND connectors follow SQL's own rules
                    ' inside these outer parentheses.
                    strCriteria = "(" & strCriteria & ")"
                End If
            End If

            Return strCriteria
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TemplateFilters.GenerateFilterString: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

#End Region

#Region "VALIDATION WITH TEMPLATE"

    ''' <summary>
    ''' Checks whether a filter belongs to a template, either directly or through the parent
    ''' template recorded for TemplateId in dbconf_doc.
    ''' </summary>
    Public Shared Function FilterisValidforTemplate(FilterId As Integer, TemplateId As Integer) As Boolean
        Dim result As Boolean
        Dim tabEnc As String
        Dim sql As String
        Dim rows As Integer

        Try
            tabEnc = Functions.GetHeaderTableName(bookName)
            If (String.IsNullOrEmpty(tabEnc) = False) Then
                ' The subquery adds the plantillapadre of TemplateId, so a filter saved for a
                ' parent template is also valid for its children.
                sql = "select enc.num_doc from " & tabEnc & _
                      " enc inner join dbconf_doc doc on enc.templateid = doc.cve_doc " & _
                       "where (doc.cve_doc = " & CStr(TemplateId) & " or doc.cve_doc in (select dos.plantillapadre from dbconf_doc dos where dos.cve_doc = " & CStr(TemplateId) & ")) " & _
                       "and enc.num_doc = " & CStr(FilterId) & " ;"
                ' Runs on CONN_STRING_BOOK, whereas the other queries in this class use
                ' SystemConnectionString.
                rows = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(sql, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                ' The scalar is the matched num_doc, so the result is True only when that number
                ' is above zero; otherwise it stays False.
                If (rows > 0) Then
                    result = True
                End If
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TemplateFilters.FilterisValidforTemplate: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

        Return result
    End Function

#End Region

#Region "SELECT FILTERS BY"

    ''' <summary>
    ''' A query by example: only the properties of FilterCfg that differ from those of a new default
    ''' instance become equality conditions, joined with AND.
    ''' </summary>
    Public Shared Function FindBy(FilterCfg As CLS_TemplateFilters) As List(Of CLS_TemplateFilters)
        Dim tableName As String
        Dim result As List(Of CLS_TemplateFilters) = Nothing
        Dim dbFilter As CLS_TemplateFilters
        Dim dtFilters As DataTable
        Dim sql As String
        Dim strWhere As String = ""

        Try
            tableName = Functions.GetHeaderTableName(bookName)
            If (FilterCfg IsNot Nothing) Then
                If (tableName IsNot Nothing AndAlso tableName.Trim <> "") Then
                    ' The default instance gives the reference values: empty strings, 0 and False.
                    ' As a result, a criterion can never ask for id 0, TemplateId 0 or
                    ' ModifiedQuery False.
                    dbFilter = New CLS_TemplateFilters()

                    With FilterCfg
                        '2.-
                        If (.FilterDescription.Trim().ToUpper() <> dbFilter.FilterDescription.Trim().ToUpper()) Then
                            If (strWhere.Trim() = "") Then
                                strWhere &= "filterdescrip = '" & Replace(.FilterDescription, "'", "''") & "'"
                            Else
                                strWhere &= " and filterdescrip = '" & Replace(.FilterDescription, "'", "''") & "'"
                            End If
                        End If
                        '3.-
                        If (.FilterId <> dbFilter.FilterId) Then
                            If (strWhere.Trim() = "") Then
                                strWhere &= "num_doc = " & CStr(.FilterId)
                            Else
                                strWhere &= " and num_doc = " & CStr(.FilterId)
                            End If
                        End If
                        '4.-
                        If (.FilterSelection.Trim().ToUpper() <> dbFilter.FilterSelection.Trim().ToUpper()) Then
                            If (strWhere.Trim() = "") Then
                                strWhere &= "filterstring = '" & Replace(.FilterSelection, "'", "''") & "'"
                            Else
                                strWhere &= " and filterstring = '" & Replace(.FilterSelection, "'", "''") & "'"
                            End If
                        End If
                        '5.-
                        If (.ModifiedQuery <> dbFilter.ModifiedQuery) Then
                            If (strWhere.Trim() = "") Then
                                ' Adds modifiedquery = 1; only True can reach this line, because
                                ' False equals the default.
                                strWhere &= "modifiedquery = " & IIf(.ModifiedQuery, 1, 0)
                            Else
                                strWhere &= " and modifiedquery = " & IIf(.ModifiedQuery, 1, 0)
                            End If
                        End If
                        '6.-
                        If (.TemplateId <> dbFilter.TemplateId) Then
                            If (strWhere.Trim() = "") Then
                                strWhere &= "templateid = " & CStr(.TemplateId)
                            Else
                                strWhere &= " and templateid = " & CStr(.TemplateId)
                            End If
                        End If
                    End With

                    ' For example FilterCfg with only TemplateId 7 set gives " where (templateid =
                    ' 7) and num_doc > 0;", and a default FilterCfg lists every filter with a
                    ' positive num_doc.
                    If (strWhere.Trim() <> "") Then
                        strWhere = " where (" & strWhere & ") and num_doc > 0;"
                    Else
                        strWhere = " where num_doc > 0"
                    End If

                    sql = "select num_doc from " & tableName & strWhere
                    dtFilters = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sql, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    If (dtFilters IsNot Nothing AndAlso dtFilters.Rows.Count > 0) Then
                        Dim listFilters As New List(Of CLS_TemplateFilters)
                        For Each rowFilter As DataRow In dtFilters.Rows
                            If (Not IsDBNull(rowFilter("num_doc"))) Then
                                ' Each match is loaded in full through the id constructor, which
                                ' costs a header query and a detail query per row.
                                listFilters.Add(New CLS_TemplateFilters(CInt(rowFilter("num_doc"))))
                            End If
                        Next

                        result = listFilters
                    End If
                Else
                    Throw New Exception("CLS_TEMPLATEFILTERS.FindBy: No pude encontrar la tabla de encabezado.")
                End If
            Else
                Throw New Exception("CLS_TEMPLATEFILTERS.FindBy: No recibí los parámetros completos")
            End If
        Catch ex As Exception
            Console.WriteLine("CLS_TEMPLATEFILTERS.FindBy: " & ex.Message)
            ' Logs and rethrows the same exception object, including the two exceptions raised
            ' above for missing input or table.
            Throw ex
        End Try


        Return result
    End Function

#End Region

#Region "SIMPLE HELP"

    ''' <summary>
    ''' Lists num_doc and description for the filters with a positive num_doc that belong to
    ''' TemplateId or to its parent template. Returns Nothing when no header table name is found.
    ''' </summary>
    Public Shared Function GetSimpleHelpByTemplate(TemplateId As Integer) As DataTable
        Dim dt As DataTable = Nothing
        Dim tableName As String

        Try
            tableName = Functions.GetHeaderTableName(bookName)
            If (tableName IsNot Nothing AndAlso tableName.Trim <> "") Then
                Dim sql As String = "select enc.num_doc, enc.filterdescrip from " & tableName & " enc inner join dbconf_doc doc on enc.templateid = doc.cve_doc where (doc.cve_doc = " & TemplateId & " or doc.cve_doc in (select dos.plantillapadre from dbconf_doc dos where dos.cve_doc = " & TemplateId & ")) and enc.num_doc > 0 ;"
                dt = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sql, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            End If
        Catch ex As Exception
            Console.WriteLine("CLS_TEMPLATEFILTERS.GetSimpleHelpByTemplate: " & ex.Message)
            Throw ex
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Lists num_doc and description for every filter with a positive num_doc through the
    ''' SQLDisconectedSchema helper. Returns Nothing when no header table name is found.
    ''' </summary>
    Public Shared Function GetSimpleHelpTable() As DataTable
        Dim dt As DataTable = Nothing
        Dim tableName As String

        Try
            tableName = Functions.GetHeaderTableName(bookName)
            If (Not String.IsNullOrEmpty(tableName)) Then
                Dim sql As String
                sql = String.Format("select enc.num_doc, enc.filterdescrip from {0} enc where num_doc > 0 ;", tableName)
                dt = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sql, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_TEMPLATEFILTERS.GetSimpleHelpTable: {0}", ex.Message))
            Throw ex
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Returns the num_doc of the first filter whose description equals FilterDescription and whose
    ''' num_doc is positive, or 0 when none matches or the table name is missing.
    ''' </summary>
    Public Shared Function GetFilterId(FilterDescription As String) As Integer

        GetFilterId = 0
        Dim dt As DataTable = Nothing
        Dim tableName As String

        Try
            tableName = Functions.GetHeaderTableName(bookName)
            If (Not String.IsNullOrEmpty(tableName)) Then
                Dim sql As String
                ' The description becomes part of the String.Format pattern, so single quotes are
                ' doubled for SQL and braces are doubled for Format; for example a{b} becomes
                ' a{{b}}, which Format turns back into a{b}.
                sql = String.Format("SELECT enc.num_doc FROM {0} enc WHERE FilterDescrip='" & Replace(Replace(FilterDescription, "'", "''"), "{", "{{").Replace("}", "}}") & "' AND num_doc > 0 ;", tableName)
                dt = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sql, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    ' With duplicate descriptions, the first row returned decides the result.
                    GetFilterId = dt.Rows(0)("num_doc")
                End If
            End If
            Return GetFilterId
        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_TEMPLATEFILTERS.GetSimpleHelpTable: {0}", ex.Message))
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Lists every filter with a positive num_doc together with its template id and template
    ''' description. Returns Nothing when no header table name is found.
    ''' </summary>
    Public Shared Function GetSimpleHelpTableActualizarProyectobyBiblioteca() As DataTable
        Dim dt As DataTable = Nothing
        Dim tableName As String

        Try
            tableName = Functions.GetHeaderTableName(bookName)
            If (Not String.IsNullOrEmpty(tableName)) Then
                Dim sql As String
                ' The left outer join keeps filters whose templateid has no dbconf_doc row, with
                ' desc_doc returned as null.
                sql = String.Format("select enc.num_doc, enc.filterdescrip,enc.TemplateId,t.desc_doc from {0} enc left outer join dbconf_doc T on enc.TemplateId=T.cve_doc where enc.num_doc > 0;", tableName)
                dt = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sql, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_TEMPLATEFILTERS.GetSimpleHelpTable: {0}", ex.Message))
            Throw ex
        End Try

        Return dt
    End Function

#End Region

End Class
End Namespace
