' Maps one row of the dbConf_Reportes table to an object and back, building each SQL statement as
' text and running it through SQLDisconectedSchema against [GLOBAL].CONFIG.SystemConnectionString.
' The id and name constructors load a row with estatus 'A' and pass it to the private DataRow
' overload of GetConf_Reporte, which fills the fields; if no row is found, the object keeps its
' defaults. Insert, Update, Delete and DeleteLogic write back or remove the row, and long texts
' are split across three columns on write and joined again on load. The shared FindBy and
' SimpleHelp_findBy build a WHERE clause from the fields of a sample object that differ from those
' of a fresh instance.
Imports LORVAVEX.EVRERA

Namespace eBOOK.DataLayer
Public Class CLS_CONF_REPORTES
    Private m_id As Integer
    Private m_nombre As String = ""
    ''' <summary>
    ''' Held as one string but stored in cadena, cadena2 and cadena3 of up to 4000 characters each,
    ''' so Insert and Update keep only the first 12000 characters.
    ''' </summary>
    Private m_cadena As String = ""
    Private m_basico As Boolean = False
    ''' <summary>
    ''' Split and joined over sentenciasql, sentenciasql2 and sentenciasql3 in the same
    ''' 4000-character pieces as m_cadena.
    ''' </summary>
    Private m_sentenciasql As String = ""
    ''' <summary>
    ''' Insert and Update write only 1 or 0 here (1 for any nonzero value), and loading turns the
    ''' column into 1 or 0, so a loaded object never holds another number.
    ''' </summary>
    Private m_reportex As Integer
    Private m_tablero As Integer
    Private m_storedproc As String = ""
    ''' <summary>
    ''' Defaults to "A", which is the only status the id and name lookups and GetId accept.
    ''' DeleteLogic writes 'D' to the row, and FindBy always filters on this value, so a fresh
    ''' sample searches active rows.
    ''' </summary>
    Private m_estatus As String = "A"
    Private m_common_template As Boolean = False

    Private m_GenerateXLS As Boolean
    Private m_GenerateXML As Boolean
    ''' <summary>
    ''' Filled on load but not written by Insert or Update, and not used as a filter by either
    ''' search.
    ''' </summary>
    Private m_IdHelpMail As Integer

#Region "CONSTRUCTOR"
    ''' <summary>
    ''' Besides building new records, FindBy and SimpleHelp_findBy use an instance from this
    ''' constructor as the reference for "no filter": a field still equal to its value here adds no
    ''' condition.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' When no active row has this id, nothing is loaded and Id stays 0. Database errors reach the
    ''' caller as a new Exception whose message starts with the method name.
    ''' </summary>
    Public Sub New(ByVal ReportId As Integer)
        GetConf_Reporte(ReportId)
    End Sub
    ''' <summary>
    ''' The name is matched against nombre with estatus 'A'. If several active rows share the name,
    ''' only the first row returned is loaded.
    ''' </summary>
    Public Sub New(ByVal ReportName As String)
        GetConf_Reporte(ReportName)
    End Sub

#End Region

#Region "PROPERTIES"
    Public Property Id() As Integer
        Get
            Return m_id
        End Get
        Set(ByVal Value As Integer)
            m_id = Value
        End Set
    End Property
    Public Property Nombre() As String
        Get
            Return m_nombre
        End Get
        Set(ByVal Value As String)
            m_nombre = Value
        End Set
    End Property
    Public Property Cadena() As String
        Get
            Return m_cadena
        End Get
        Set(ByVal Value As String)
            m_cadena = Value
        End Set
    End Property
    Public Property Basico() As Boolean
        Get
            Return m_basico
        End Get
        Set(ByVal Value As Boolean)
            m_basico = Value
        End Set
    End Property
    Public Property SentenciaSql() As String
        Get
            Return m_sentenciasql
        End Get
        Set(ByVal Value As String)
            m_sentenciasql = Value
        End Set
    End Property
    Public Property ReporteX() As Integer
        Get
            Return m_reportex
        End Get
        Set(ByVal Value As Integer)
            m_reportex = Value
        End Set
    End Property
    Public Property Tablero() As Integer
        Get
            Return m_tablero
        End Get
        Set(ByVal Value As Integer)
            m_tablero = Value
        End Set
    End Property
    Public Property StoredProc() As String
        Get
            Return m_storedproc
        End Get
        Set(ByVal Value As String)
            m_storedproc = Value
        End Set
    End Property
    Public Property Estatus() As String
        Get
            Return m_estatus
        End Get
        Set(ByVal Value As String)
            m_estatus = Value
        End Set
    End Property
    Public Property Common_Template() As Boolean
        Get
            Return m_common_template
        End Get
        Set(ByVal Value As Boolean)
            m_common_template = Value
        End Set
    End Property

    Public Property GenerateXLS() As Boolean
        Get
            Return m_GenerateXLS
        End Get
        Set(ByVal value As Boolean)
            m_GenerateXLS = value
        End Set
    End Property

    Public Property GenerateXML() As Boolean
        Get
            Return m_GenerateXML
        End Get
        Set(ByVal value As Boolean)
            m_GenerateXML = value
        End Set
    End Property

    Public Property IdHelpMail() As Integer
        Get
            Return m_IdHelpMail
        End Get
        Set(ByVal value As Integer)
            m_IdHelpMail = value
        End Set
    End Property
#End Region

#Region "METHODS"
    Public Overridable Function Insert() As Integer
        Try
            Dim query As String = "insert into dbConf_reportes " & _
                                  "(nombre, cadena, cadena2, cadena3, basico, sentenciasql, sentenciasql2, sentenciasql3, reportex, tablero, storedproc, estatus, Common_template, generatexls, generatexml) " & _
                                  "values ('" & Funciones.sqlEscape(m_nombre) & "', " & _
                                  "'" & Funciones.sqlEscape(Mid(m_cadena, 1, 4000)) & "', " & _
                                  "'" & Funciones.sqlEscape(Mid(m_cadena, 4001, 4000)) & "', " & _
                                  "'" & Funciones.sqlEscape(Mid(m_cadena, 8001, 4000)) & "', " & _
                                  IIf(m_basico, 1, 0) & ", '" & Funciones.sqlEscape(Mid(m_sentenciasql, 1, 4000)) & "', " & _
                                  "'" & Funciones.sqlEscape(Mid(m_sentenciasql, 4001, 4000)) & "', " & _
                                  "'" & Funciones.sqlEscape(Mid(m_sentenciasql, 8001, 4000)) & "', " & _
                                  IIf(m_reportex <> 0, 1, 0) & ", " & m_tablero & ", " & _
                                  "'" & Funciones.sqlEscape(m_storedproc) & "', '" & Replace(m_estatus, "'", "''") & "', " & _
                                  IIf(m_common_template, 1, 0) & ", " & IIf(m_GenerateXLS, 1, 0) & ", " & IIf(m_GenerateXML, 1, 0) & "); select @@identity as Id"

            ' The insert produces no result set, so the scalar is the identity from the final
            ' select, converted with CInt.
            Return CInt(Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(query, [GLOBAL].CONFIG.SystemConnectionString))
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_CONF_REPORTES.Insert(" & ex.TargetSite.Name & "): " & ex.Message)
            Throw ex
        End Try
    End Function

    Public Function Update() As Integer
        Try
            ' Reads Cadena and SentenciaSql through their properties, which return the same fields
            ' Insert reads directly, and splits them into the same three 4000-character pieces.
            Dim query As String = "update dbConf_reportes " & _
                                  "set nombre = '" & Funciones.sqlEscape(m_nombre) & "', " & _
                                  "cadena = '" & Funciones.sqlEscape(Mid(Cadena, 1, 4000)) & "', " & _
                                  "cadena2 = '" & Funciones.sqlEscape(Mid(Cadena, 4001, 4000)) & "', " & _
                                  "cadena3 = '" & Funciones.sqlEscape(Mid(Cadena, 8001, 4000)) & "', " & _
                                  "basico = " & IIf(m_basico, 1, 0) & ", " & _
                                  "sentenciasql = '" & Funciones.sqlEscape(Mid(SentenciaSql, 1, 4000)) & "', " & _
                                  "sentenciasql2 = '" & Funciones.sqlEscape(Mid(SentenciaSql, 4001, 4000)) & "', " & _
                                  "sentenciasql3 = '" & Funciones.sqlEscape(Mid(SentenciaSql, 8001, 4000)) & "', " & _
                                  "reportex = " & IIf(m_reportex <> 0, 1, 0) & ", " & _
                                  "tablero = " & m_tablero & ", " & _
                                  "storedproc = '" & Funciones.sqlEscape(m_storedproc) & "', " & _
                                  "estatus = '" & Replace(m_estatus, "'", "''") & "', " & _
                                  "Common_template = " & IIf(m_common_template, 1, 0) & ", " & _
                                  "generatexls = " & IIf(m_GenerateXLS, 1, 0) & ", " & _
                                  "generatexml = " & IIf(m_GenerateXML, 1, 0) & " " & _
                                  "where id = " & m_id & "; select @@rowcount as Modificados;"
            Return Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(query, [GLOBAL].CONFIG.SystemConnectionString)
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_CONF_REPORTES.Update(" & ex.TargetSite.Name & "): " & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Removes the row for good and returns the number of rows deleted (0 when the id does not
    ''' exist). In contrast, DeleteLogic keeps the row.
    ''' </summary>
    Public Function Delete() As Integer
        Try
            Dim query As String = "delete dbConf_reportes where id = " & m_id & "; select @@rowcount as borrados;"
            Return Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(query, [GLOBAL].CONFIG.SystemConnectionString)
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_CONF_REPORTES.Delete(" & ex.TargetSite.Name & "): " & ex.Message)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Only the row changes; this object's m_estatus keeps its old value. Afterwards the id and
    ''' name constructors and GetId no longer find the row, but FindBy can still find it with a
    ''' sample whose Estatus is "D".
    ''' </summary>
    Public Function DeleteLogic() As Integer
        Try
            Dim query As String = "update dbConf_reportes set estatus = 'D' where id = " & m_id & "; select @@rowcount as borrados;"
            Return Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(query, [GLOBAL].CONFIG.SystemConnectionString)
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_CONF_REPORTES.Delete(" & ex.TargetSite.Name & "): " & ex.Message)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Reads columns by name, so the row must have every column used here; a missing one throws
    ''' inside the Try and is reported with the method prefix. Columns checked with IsDBNull keep
    ''' the field's current value when null. nombre, storedproc and estatus become empty strings
    ''' when null, because DBNull.ToString gives "".
    ''' </summary>
    Private Sub GetConf_Reporte(ByVal Row As DataRow)
        Try
            If Row IsNot Nothing Then
                If Not IsDBNull(Row("Id")) Then
                    m_id = Row("id")
                End If
                m_nombre = Row("nombre").ToString.Trim
                ' Each cadena piece is trimmed before joining, so spaces at the ends of a piece
                ' are dropped. The sentenciasql pieces below are joined without trimming and keep
                ' their whitespace.
                m_cadena = Row("cadena").ToString.Trim & Row("cadena2").ToString.Trim & Row("cadena3").ToString.Trim
                If Not IsDBNull(Row("basico")) Then
                    m_basico = Row("basico")
                End If
                m_sentenciasql = Row("sentenciasql").ToString & Row("sentenciasql2").ToString & Row("sentenciasql3").ToString
                If Not IsDBNull(Row("reportex")) Then
                    ' The column value is converted to Boolean by IIf, so any nonzero value loads
                    ' as 1 and zero as 0.
                    m_reportex = IIf(Row("reportex"), 1, 0)
                End If
                If Not IsDBNull(Row("tablero")) Then
                    m_tablero = Row("tablero")
                End If
                m_storedproc = Row("storedproc").ToString.Trim
                m_estatus = Row("estatus").ToString.Trim
                If Not IsDBNull(Row("common_template")) Then
                    m_common_template = Row("common_template")
                End If

                If Not IsDBNull(Row("generatexls")) Then
                    m_GenerateXLS = Row("generatexls")
                End If

                If Not IsDBNull(Row("generatexml")) Then
                    m_GenerateXML = Row("generatexml")
                End If

                If Not IsDBNull(Row("IdHelpMail")) Then
                    m_IdHelpMail = Row("IdHelpMail")
                End If
            Else
                ' This message passes through the Catch below, so the caller sees it with the
                ' method name added in front.
                Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
            End If
        Catch ex As Exception
            ' The caught error is replaced by a new Exception that carries only the prefixed
            ' message; the original exception is not attached to it.
            Dim Msg As String = String.Format("CLS_CONF_REPORTES.GetConf_Reporte: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Sub
    Private Sub GetConf_Reporte(ByVal ReportId As Integer)
        Try
            ' ReportId is an Integer, so only digits reach the query text.
            Dim sSql As String = String.Format("select * from dbConf_Reportes where id = {0} AND Estatus = 'A'", ReportId)
            Dim dt As DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sSql, [GLOBAL].CONFIG.SystemConnectionString)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                ' Only the first row is used, even if more than one row matches.
                GetConf_Reporte(dt.Rows(0))
            End If
        Catch ex As Exception
            Dim Msg As String = String.Format("CLS_CONF_REPORTES.GetConf_Doc: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Sub
    Private Sub GetConf_Reporte(ByVal ReportName As String)
        Try
            ' Single quotes in the name are doubled before it goes between the quotes of the
            ' filter, so a name such as O'Brien is compared as written.
            Dim sSql As String = String.Format("select * from dbConf_Reportes where nombre = '{0}' AND Estatus = 'A'", Replace(ReportName, "'", "''"))
            Dim dt As DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sSql, [GLOBAL].CONFIG.SystemConnectionString)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                GetConf_Reporte(dt.Rows(0))
            End If
        Catch ex As Exception
            Dim Msg As String = String.Format("CLS_CONF_REPORTES.GetConf_Doc: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the check against m_id, so an object that was never loaded asks about id_conf 0. When
    ''' the scalar is 0, no Return runs and the function ends with the Boolean default, False.
    ''' </summary>
    Public Function HasQuestion() As Boolean
        Try
            ' True when at least one dbconf_variablesx row points to this report's id.
            Dim query As String = "if exists(select id from dbconf_variablesx where id_conf = " & m_id & ") select 1; else select 0;"
            Dim result As Integer = CInt(Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(query, [GLOBAL].CONFIG.SystemConnectionString))
            If result = 1 Then Return True
        Catch ex As Exception
            Console.WriteLine("CLS_CONF_REPORTES.HasQuestion: " & ex.Message)
            Throw ex
        End Try
    End Function
#End Region

#Region "SHARED METHODS"

    ''' <summary>
    ''' Every field of the sample that differs from a fresh instance adds an AND condition, and
    ''' estatus is always added. Example: a sample with only Nombre = "Ventas" gives "select * from
    ''' dbConf_Reportes  where estatus = 'A' and nombre = 'Ventas'". Returns Nothing when no row
    ''' matches or when the sample is Nothing. Cadena, SentenciaSql, GenerateXLS, GenerateXML and
    ''' IdHelpMail are never used as filters.
    ''' </summary>
    Public Shared Function FindBy(ByVal Reporte As CLS_CONF_REPORTES) As List(Of CLS_CONF_REPORTES)
        Dim sSql As String = ""
        Dim result As List(Of CLS_CONF_REPORTES) = Nothing
        Try
            If Reporte IsNot Nothing Then
                Dim Template_vacio As New CLS_CONF_REPORTES
                With Reporte
                    ' The default is False, so this can only ask for basico = 1; a sample cannot
                    ' ask for rows where basico is 0.
                    If .Basico <> Template_vacio.Basico Then
                        If sSql.Trim = String.Empty Then
                            sSql &= "basico = " & IIf(.Basico, 1, 0)
                        Else
                            sSql &= " and basico = " & IIf(.Basico, 1, 0)
                        End If
                    End If
                    If .Common_Template <> Template_vacio.Common_Template Then
                        If sSql.Trim = String.Empty Then
                            sSql &= "common_template = " & IIf(.Common_Template, 1, 0)
                        Else
                            sSql &= " and Common_template = " & IIf(.Common_Template, 1, 0)
                        End If
                    End If
                    ' This condition is added in every case, so a blank Estatus filters on estatus
                    ' = '' rather than dropping the status filter.
                    If sSql.Trim = String.Empty Then
                        sSql &= "estatus = '" & Replace(.Estatus, "'", "''") & "'"
                    Else
                        sSql &= " and estatus = '" & Replace(.Estatus, "'", "''") & "'"
                    End If
                    If .Id <> Template_vacio.Id Then
                        If sSql.Trim = String.Empty Then
                            sSql &= "id = " & .Id
                        Else
                            sSql &= " and id = " & .Id
                        End If
                    End If
                    ' The comparison is trimmed and upper-case, so a name of only spaces adds no
                    ' filter, while a name with text filters on the untrimmed value. A Nothing
                    ' Nombre makes .Trim throw, and the error is logged and thrown again.
                    If Not (.Nombre.Trim.ToUpper = Template_vacio.Nombre.Trim.ToUpper) Then
                        If sSql.Trim = String.Empty Then
                            sSql &= "nombre = '" & Funciones.sqlEscape(.Nombre) & "'"
                        Else
                            sSql &= " and nombre = '" & Funciones.sqlEscape(.Nombre) & "'"
                        End If
                    End If
                    ' Any nonzero value is used as given. Insert and Update store only 0 or 1, so
                    ' for example 5 matches no row they wrote.
                    If .ReporteX <> Template_vacio.ReporteX Then
                        If sSql.Trim = String.Empty Then
                            sSql &= "reportex = " & .ReporteX
                        Else
                            sSql &= " and reportex = " & .ReporteX
                        End If
                    End If
                    ' Follows the same rules as Nombre: blank means no filter, and Nothing throws.
                    If Not (.StoredProc.Trim.ToUpper = Template_vacio.StoredProc.Trim.ToUpper) Then
                        If sSql.Trim = String.Empty Then
                            sSql &= "storedproc = '" & Funciones.sqlEscape(.StoredProc) & "'"
                        Else
                            sSql &= " and storedproc = '" & Funciones.sqlEscape(.StoredProc) & "'"
                        End If
                    End If
                    ' Tablero is written as given, so any nonzero value becomes an exact filter,
                    ' and 0 cannot be searched for.
                    If .Tablero <> Template_vacio.Tablero Then
                        If sSql.Trim = String.Empty Then
                            sSql &= "tablero = " & .Tablero
                        Else
                            sSql &= " and tablero = " & .Tablero
                        End If
                    End If
                End With
                If sSql.Trim <> String.Empty Then
                    sSql = String.Format(" where {0}", sSql)
                End If
                Dim strSQL As String = String.Format("select * from dbConf_Reportes {0}", sSql)
                Dim dt As DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(strSQL, [GLOBAL].CONFIG.SystemConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    Dim reportes As New List(Of CLS_CONF_REPORTES)
                    For Each reporte_db As DataRow In dt.Rows
                        ' Each object is filled straight from its row, whatever its estatus.
                        Dim reporte_item As New CLS_CONF_REPORTES
                        ' Each row is loaded from the DataTable already in memory, with no further
                        ' query. A row that lacks one of the expected columns aborts the whole
                        ' search through the Catch.
                        reporte_item.GetConf_Reporte(reporte_db)
                        reportes.Add(reporte_item)
                    Next
                    result = reportes
                End If
            Else
                ' A Nothing sample is only logged; no exception is raised and the function returns
                ' Nothing.
                Console.WriteLine("El objeto que se recibió no contiene referencia a objeto Conf_Reportes")
            End If
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_CONF_REPORTES.FindBy(" & ex.TargetSite.Name & "): " & ex.Message)
            Throw ex
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Short list of id and name only, using the same filter rules as FindBy but without tablero.
    ''' Errors are logged and thrown again. The result is Nothing when no row matches.
    ''' </summary>
    Shared Function SimpleHelp_findBy(Report As CLS_CONF_REPORTES) As CLS_CONF_REPORTES()
        Dim sSql As String = ""
        Dim result As CLS_CONF_REPORTES() = Nothing
        Try
            If Report IsNot Nothing Then
                Dim Template_vacio As New CLS_CONF_REPORTES

                With Report
                    If .Basico <> Template_vacio.Basico Then
                        If sSql.Trim = String.Empty Then
                            sSql &= "basico = " & IIf(.Basico, 1, 0)
                        Else
                            sSql &= " and basico = " & IIf(.Basico, 1, 0)
                        End If
                    End If
                    If .Common_Template <> Template_vacio.Common_Template Then
                        If sSql.Trim = String.Empty Then
                            sSql &= "common_template = " & IIf(.Common_Template, 1, 0)
                        Else
                            sSql &= " and Common_template = " & IIf(.Common_Template, 1, 0)
                        End If
                    End If
                    If sSql.Trim = String.Empty Then
                        sSql &= "estatus = '" & Replace(.Estatus, "'", "''") & "'"
                    Else
                        sSql &= " and estatus = '" & Replace(.Estatus, "'", "''") & "'"
                    End If
                    If .Id <> Template_vacio.Id Then
                        If sSql.Trim = String.Empty Then
                            sSql &= "id = " & .Id
                        Else
                            sSql &= " and id = " & .Id
                        End If
                    End If
                    If Not (.Nombre.Trim.ToUpper = Template_vacio.Nombre.Trim.ToUpper) Then
                        If sSql.Trim = String.Empty Then
                            sSql &= "nombre = '" & Funciones.sqlEscape(.Nombre) & "'"
                        Else
                            sSql &= " and nombre = '" & Funciones.sqlEscape(.Nombre) & "'"
                        End If
                    End If
                    If .ReporteX <> Template_vacio.ReporteX Then
                        If sSql.Trim = String.Empty Then
                            sSql &= "reportex = " & .ReporteX
                        Else
                            sSql &= " and reportex = " & .ReporteX
                        End If
                    End If
                    If Not (.StoredProc.Trim.ToUpper = Template_vacio.StoredProc.Trim.ToUpper) Then
                        If sSql.Trim = String.Empty Then
                            sSql &= "storedproc = '" & Funciones.sqlEscape(.StoredProc) & "'"
                        Else
                            sSql &= " and storedproc = '" & Funciones.sqlEscape(.StoredProc) & "'"
                        End If
                    End If
                End With

                If sSql.Trim <> String.Empty Then
                    sSql = " where " & sSql
                End If
                Dim strSQL As String = "select id, nombre from dbConf_Reportes " & sSql
                ' Reads through DataAccess.SqlHelper rather than SQLDisconectedSchema, with the
                ' same connection string.
                Dim dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(strSQL, [GLOBAL].CONFIG.SystemConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    ' ReDim with an upper bound of -1 creates an empty array, so the loop's first
                    ' ReDim Preserve gives it one slot. For three rows the length goes 0, 1, 2, 3,
                    ' and the array is copied at each step.
                    ReDim result(-1)
                    For Each singleTemplate As DataRow In dt.Rows
                        ReDim Preserve result(result.Length)
                        result(result.Length - 1) = New CLS_CONF_REPORTES
                        ' Only Id and Nombre are filled in; every other field keeps its
                        ' constructor default, so Estatus reads "A" even for rows found with a
                        ' different status.
                        result(result.Length - 1).Id = singleTemplate.Item("id")
                        result(result.Length - 1).Nombre = singleTemplate.Item("nombre").ToString.Trim

                    Next
                End If
            Else
                Console.WriteLine("El objeto que se recibió no contiene referencia a objeto Conf_Reportes")
            End If
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_CONF_REPORTES.SimpleHelp_findBy(" & ex.TargetSite.Name & "): " & ex.Message)
            Throw ex
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Looks up the id of an active row by exact name, doubling single quotes in the same way as
    ''' the name constructor. If several active rows share the name, the database decides which id
    ''' is returned. Errors come back as a new Exception prefixed with the method name.
    ''' </summary>
    Public Shared Function GetId(ByVal ReportName As String) As Integer
        Try
            Dim query As String = String.Format("select id from dbconf_reportes where nombre = '{0}' and estatus = 'A';", Replace(ReportName, "'", "''"))
            Return CInt(Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(query, [GLOBAL].CONFIG.SystemConnectionString))
        Catch ex As Exception
            Dim Msg As String = String.Format("CLS_CONF_REPORTES.GetId: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

#End Region

End Class
End Namespace
