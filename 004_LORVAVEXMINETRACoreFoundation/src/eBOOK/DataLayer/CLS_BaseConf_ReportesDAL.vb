' Maps report configuration records in the dbConf_reportes table to and from CLS_ReportInfo
' objects by building SQL text with String.Format and running it through SqlHelper against the
' instance's ConnectionString. Writes turn booleans into 1/0 and the active flag into 'A'/'D'.
' Reads turn rows back into objects through the protected row-based GetReport overload. Lookups
' and queries add an Estatus = 'A' filter, so a row marked inactive by DeleteLogic disappears from
' them but stays in the table. ConnectionString must hold a value before any method runs.
Imports Lorvavex.MineTra.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Funciones

Namespace eBOOK.DataLayer
Public Class CLS_BaseConf_ReportesDAL
    ''' <summary>
    ''' Overridable, so a derived class can supply its own source. It stays Nothing when the
    ''' constructor finds no usable global setting.
    ''' </summary>
    Public Overridable Property ConnectionString As String

#Region " Constructor "
    ''' <summary>
    ''' Copies the system connection string only when the global CONFIG object exists and its string
    ''' is non-empty. Otherwise the caller must assign ConnectionString before using any other
    ''' member.
    ''' </summary>
    Public Sub New()
        If (Not IsNothing(LORVAVEX.EVRERA.[GLOBAL].CONFIG)) AndAlso (Not String.IsNullOrEmpty(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)) Then
            Me.ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString
        End If
    End Sub
#End Region

#Region " Metodos "

#Region " Metodos Insert, Update, Delete "

    Public Overridable Function Insert(ByVal ReportInfo As CLS_ReportInfo) As Integer
        Const StatementFormat = "insert into dbConf_reportes " + _
                                "(nombre, [description], ReportType, cadena, basico, sentenciasql, reportex, tablero, " + _
                                "storedproc, estatus, Common_template, generatexls, generatexml, idhelpmail, ActualizarPorChk) " + _
                                "values " + _
                                "('{0}', '{1}', {2}, '{3}', {4}, '{5}', {6}, {7}, '{8}', '{9}', {10}, {11}, {12}, {13}, {14}); " + _
                                "select @@identity as Id"

        ' Argument order must match placeholders {0}–{14} in the column list. Booleans become 1 or
        ' 0. IsActive becomes 'A' or 'D', matching the Estatus values the find methods test. For
        ' example, an active, basic report writes basico = 1 and estatus = 'A'.
        Dim Statement As String = String.Format(StatementFormat, LORVAVEX.EVRERA.Funciones.sqlEscape(ReportInfo.Name), LORVAVEX.EVRERA.Funciones.sqlEscape(ReportInfo.Description), _
                                                CInt(ReportInfo.ReportType), LORVAVEX.EVRERA.Funciones.sqlEscape(ReportInfo.Configuration), IIf(ReportInfo.IsBasic, 1, 0), _
                                                LORVAVEX.EVRERA.Funciones.sqlEscape(ReportInfo.SQLStatement), _
                                                IIf(ReportInfo.ReporteX, 1, 0), ReportInfo.BookWorkSpaceId, LORVAVEX.EVRERA.Funciones.sqlEscape(ReportInfo.StoredProcedure), _
                                                IIf(ReportInfo.IsActive, "A", "D"), IIf(ReportInfo.IsCommonTemplate, 1, 0), IIf(ReportInfo.GenerateXls, 1, 0), _
                                                IIf(ReportInfo.GenerateXml, 1, 0), ReportInfo.IdMailHelp, IIf(ReportInfo.ActualizarPorChk, 1, 0))
        Return CType(SqlHelper.ExecuteScalar(Statement, ConnectionString), Integer)
    End Function

    Public Function Update(ByVal ReportInfo As CLS_ReportInfo) As Integer
        Const StatementFormat = "update dbConf_reportes " + _
                                "set nombre = '{0}', [Description] = '{1}', ReportType = {2}, cadena = '{3}', basico = {4}, " + _
                                "sentenciasql = '{5}', reportex = {6}, tablero = {7}, storedproc = '{8}', estatus = " + _
                                "'{9}', Common_template = {10}, generatexls = {11}, generatexml = {12}, IdHelpMail = {13}, ActualizarPorChk = {14} where id = {15}; " + _
                                "select @@rowcount as Modificados;"
        ' The values are in the same order as in Insert, with Id appended as {15} for the where
        ' clause.
        Dim Statement As String = String.Format(StatementFormat, LORVAVEX.EVRERA.Funciones.sqlEscape(ReportInfo.Name), LORVAVEX.EVRERA.Funciones.sqlEscape(ReportInfo.Description), _
                                                CInt(ReportInfo.ReportType), LORVAVEX.EVRERA.Funciones.sqlEscape(ReportInfo.Configuration), _
                                                IIf(ReportInfo.IsBasic, 1, 0), LORVAVEX.EVRERA.Funciones.sqlEscape(ReportInfo.SQLStatement), IIf(ReportInfo.ReporteX, 1, 0), _
                                                ReportInfo.BookWorkSpaceId, LORVAVEX.EVRERA.Funciones.sqlEscape(ReportInfo.StoredProcedure), IIf(ReportInfo.IsActive, "A", "D"), _
                                                IIf(ReportInfo.IsCommonTemplate, 1, 0), IIf(ReportInfo.GenerateXls, 1, 0), IIf(ReportInfo.GenerateXml, 1, 0), ReportInfo.IdMailHelp, _
                                                IIf(ReportInfo.ActualizarPorChk, 1, 0), ReportInfo.Id)
        Return CType(SqlHelper.ExecuteScalar(Statement, ConnectionString), Integer)
    End Function

    Public Function Delete(ByVal Id As Integer) As Integer
        Const StatementFormat = "delete dbConf_reportes " + _
                                "where id = {0}; " + _
                                "select @@rowcount as borrados;"
        Dim Statement As String = String.Format(StatementFormat, Id)
        Return CType(SqlHelper.ExecuteScalar(Statement, ConnectionString), Integer)
    End Function

    Public Function DeleteLogic(ByVal Id As Integer) As Integer
        Const StatementFormat = "update dbConf_reportes " + _
                                "set estatus = 'D' " + _
                                "where id = {0}; " + _
                                "select @@rowcount as borrados;"
        Dim Statement As String = String.Format(StatementFormat, Id)
        Return CType(SqlHelper.ExecuteScalar(Statement, ConnectionString), Integer)
    End Function


#End Region

#Region " Metodos Find "
    ''' <summary>
    ''' Converts one result row into a CLS_ReportInfo and throws when Row is Nothing. Every column
    ''' named here must exist in the row, or Row.Item throws, so callers pass rows from "select *".
    ''' Nullable columns are assigned only when not DBNull, which leaves the object's defaults in
    ''' place.
    ''' </summary>
    Protected Function GetReport(ByVal Row As DataRow) As CLS_ReportInfo
        Dim Report As CLS_ReportInfo = Nothing
        If Not Row Is Nothing Then
            Report = New CLS_ReportInfo
            With Report
                If Not IsDBNull(Row.Item("BASICO")) Then .IsBasic = Row.Item("BASICO")
                ' ToString on a DBNull gives an empty string, so these three fields never need a
                ' null check.
                .Configuration = Row.Item("CADENA").ToString().Trim()
                .Description = Row.Item("Description").ToString().Trim()
                If Not IsDBNull(Row.Item("COMMON_TEMPLATE")) Then .IsCommonTemplate = Row.Item("COMMON_TEMPLATE")
                ' IsActive is only ever set to False here, on 'D'. Any other status leaves
                ' whatever value CLS_ReportInfo starts with.
                If Row.Item("ESTATUS").ToString().Trim() = "D" Then .IsActive = False
                If Not IsDBNull(Row.Item("GENERATEXLS")) Then .GenerateXls = Row.Item("GENERATEXLS")
                If Not IsDBNull(Row.Item("GENERATEXML")) Then .GenerateXml = Row.Item("GENERATEXML")
                If Not IsDBNull(Row.Item("ID")) Then .Id = Row.Item("ID")
                If Not IsDBNull(Row.Item("IdHelpMail")) Then .IdMailHelp = Row.Item("IdHelpMail")
                .Name = Row.Item("NOMBRE").ToString().Trim()
                If Not IsDBNull(Row.Item("REPORTEX")) Then .ReporteX = Row.Item("REPORTEX")
                If Not IsDBNull(Row.Item("SENTENCIASQL")) Then .SQLStatement = Row.Item("SENTENCIASQL")
                If Not IsDBNull(Row.Item("STOREDPROC")) Then .StoredProcedure = Row.Item("STOREDPROC")
                If Not IsDBNull(Row.Item("TABLERO")) Then .BookWorkSpaceId = Row.Item("TABLERO")
                If Not IsDBNull(Row.Item("ReportType")) Then .ReportType = Row.Item("ReportType")
                If Not IsDBNull(Row.Item("ActualizarPorChk")) Then .ActualizarPorChk = Row.Item("ActualizarPorChk")
            End With
        Else
            Throw New Exception("No recibó los parámetros necesarios para ejecutar esta función.")
        End If

        Return Report
    End Function
    ''' <summary>
    ''' Returns the active report with this id, or Nothing when none matches or the table comes back
    ''' Nothing. An inactive id also gives Nothing.
    ''' </summary>
    Public Function GetReport(ByVal ReportId As Integer) As CLS_ReportInfo
        Dim Report As CLS_ReportInfo = Nothing
        Const StatementFormat = "select * from dbConf_Reportes where id = {0} AND Estatus = 'A'"
        Dim Statement As String = String.Format(StatementFormat, ReportId)

        Dim ReportTable As DataTable = SqlHelper.ExecuteDatatable(Statement, ConnectionString)
        If Not ReportTable Is Nothing AndAlso ReportTable.Rows.Count > 0 Then
            ' Only the first row is mapped.
            Report = Me.GetReport(ReportTable.Rows(0))
        Else
            'No se encontraron reportes con esos parámetros
        End If
        Return Report
    End Function

#End Region

#Region " Metodos Has"
    ''' <summary>
    ''' Same lookup as the id overload, but by name. If several active rows share the name, only the
    ''' first returned row is mapped.
    ''' </summary>
    Public Function GetReport(ByVal ReportName As String) As CLS_ReportInfo
        Dim Report As CLS_ReportInfo = Nothing
        Const StatementFormat = "select * from dbConf_Reportes where nombre = '{0}' AND Estatus = 'A'"
        Dim Statement As String = String.Format(StatementFormat, sqlEscape(ReportName))

        Dim ReportTable As DataTable = SqlHelper.ExecuteDatatable(Statement, ConnectionString)
        If Not ReportTable Is Nothing AndAlso ReportTable.Rows.Count > 0 Then
            Report = Me.GetReport(ReportTable.Rows(0))
        Else
            'No se encontraron reportes con esos parámetros
        End If
        Return Report
    End Function
    ''' <summary>
    ''' Checks whether dbconf_variablesx has any row whose id_conf equals Id. The SQL returns 1 or
    ''' 0. When the result is not 1, the function ends without a Return and so yields the Boolean
    ''' default, False.
    ''' </summary>
    Public Function HasQuestion(ByVal Id As Integer) As Boolean
        Const StatementFormat = "if exists(select id from dbconf_variablesx where id_conf = {0}) select 1; else select 0;"
        Dim Statement As String = String.Format(StatementFormat, Id)
        Dim Result As Integer = SqlHelper.ExecuteScalar(Statement, ConnectionString)
        If Result = 1 Then Return True
    End Function
#End Region

#Region "Metodos Query"
    ''' <summary>
    ''' Query by example: each listed field that differs from a newly constructed CLS_ReportInfo
    ''' adds an AND condition. Fields left at their defaults do not filter. For example, if only Id
    ''' = 7 is changed, the condition becomes "Estatus = 'A' and id = 7". A Nothing argument throws.
    ''' </summary>
    Public Overridable Function FindBy(ByVal Reporte As CLS_ReportInfo) As List(Of CLS_ReportInfo)
        Dim Report As CLS_ReportInfo
        Dim Where As String
        If Not Reporte Is Nothing Then
            Report = New CLS_ReportInfo
            Where = "Estatus = 'A'"
            With Reporte
                If .Id <> Report.Id Then Where += " and id = " + .Id.ToString()
                If .Name <> Report.Name Then Where += " and nombre = '" + sqlEscape(.Name) + "'"
                ' Description is compared case-insensitively, so changing only its case from the
                ' default adds no filter.
                If String.Compare(.Description, Report.Description, True) <> 0 Then Where += " and [Description] = '" + sqlEscape(.Description) + "'"
                ' ReportType is passed through sqlEscape and compared as a quoted value, unlike id
                ' and tablero, which are added unquoted.
                If .ReportType <> Report.ReportType Then Where += " and ReportType = '" + sqlEscape(.ReportType) + "'"
                If .StoredProcedure <> Report.StoredProcedure Then Where += " and storedproc = '" + sqlEscape(.StoredProcedure) + "'"
                If .BookWorkSpaceId <> Report.BookWorkSpaceId Then Where += " and tablero = " + .BookWorkSpaceId.ToString()
            End With
            Const StatementFormat = "select * from dbConf_Reportes where {0}"
            Dim Statement As String = String.Format(StatementFormat, Where)
            Dim ReportTable As DataTable = SqlHelper.ExecuteDatatable(Statement, ConnectionString)
            Dim ReportList As New List(Of CLS_ReportInfo)
            If Not ReportTable Is Nothing AndAlso ReportTable.Rows.Count > 0 Then
                ' Each row goes through the protected GetReport, so all columns of the select *
                ' are mapped. The result is an empty list, never Nothing, when nothing matches.
                For Each Row As DataRow In ReportTable.Rows
                    ReportList.Add(Me.GetReport(Row))
                Next
            End If
            Return ReportList
        Else
            Throw New Exception("El objeto que se recibió no contiene referencia a objeto Conf_Reportes")
        End If
    End Function


    ''' <summary>
    ''' Lighter variant of FindBy for help lists. It selects only id and nombre, and the returned
    ''' objects have only Id and Name filled. It does not filter on BookWorkSpaceId.
    ''' </summary>
    Public Function SimpleHelpFindBy(ByVal Report As CLS_ReportInfo) As List(Of CLS_ReportInfo)
        Dim WhereCtrl As String
        Dim Rep As CLS_ReportInfo
        If Not Report Is Nothing Then
            WhereCtrl = "Estatus = 'A'"
            Rep = New CLS_ReportInfo()
            If Report.Id <> Rep.Id Then WhereCtrl += " and id = " + Report.Id.ToString()
            ' Name and StoredProcedure are compared trimmed and uppercased to decide whether to
            ' filter. The untrimmed value is still what goes into the SQL. These calls assume
            ' neither property is Nothing on either object.
            If Report.Name.Trim().ToUpper <> Rep.Name.Trim.ToUpper() Then WhereCtrl += " and nombre = '" + sqlEscape(Report.Name) + "'"
            If String.Compare(Report.Description, Rep.Description, True) <> 0 Then WhereCtrl += " and [Description] = '" + sqlEscape(Report.Description) + "'"
            If Report.ReportType <> Rep.ReportType Then WhereCtrl += " and ReportType = '" + sqlEscape(Report.ReportType) + "'"
            If Report.StoredProcedure.Trim.ToUpper <> Rep.StoredProcedure.Trim.ToUpper Then WhereCtrl += " and storedproc = '" + sqlEscape(Report.StoredProcedure) + "'"
            Dim StatementCtrl As String = "select id, nombre from dbConf_Reportes where " + WhereCtrl
            Dim ReportTableCtrl As DataTable = SqlHelper.ExecuteDatatable(StatementCtrl, ConnectionString)
            Dim ReportListCtrl As New List(Of CLS_ReportInfo)
            If Not ReportTableCtrl Is Nothing AndAlso ReportTableCtrl.Rows.Count > 0 Then
                For Each RowCtrl As DataRow In ReportTableCtrl.Rows
                    ' Id is assigned straight from the row with no DBNull check. Name is trimmed
                    ' as in GetReport.
                    ReportListCtrl.Add(New CLS_ReportInfo() With {.Id = RowCtrl.Item("Id"), .Name = RowCtrl.Item("NOMBRE").ToString().Trim()})
                Next
            End If
            Return ReportListCtrl
        Else
            Throw New Exception("El objeto que se recibió no contiene referencia a objeto Conf_Reportes")
        End If
    End Function

    ''' <summary>
    ''' Returns the id of an active report with this name. The query does not limit the result to
    ''' one row, so with duplicate names the scalar is whichever id comes first. The SqlHelper
    ''' result is converted implicitly to Integer.
    ''' </summary>
    Public Function GetId(ByVal ReportName As String) As Integer
        Const StatementFormat = "select id from dbconf_reportes where nombre = '{0}' and estatus = 'A';"
        Dim Statement = String.Format(StatementFormat, sqlEscape(ReportName))
        Return SqlHelper.ExecuteScalar(Statement, ConnectionString)
    End Function
#End Region

#End Region


End Class
End Namespace
