' Maps report filter questions stored in the dbconf_variablesx table to CLS_ReportQuestionInfo
' objects and back. It offers lookup by id, query-by-example search, insert, update and delete.
' Every read that produces objects goes through GetVariable(Row), so a new table column reaches
' callers only once it is mapped there. Writes build their SQL text by concatenation, passing each
' string value through sqlEscape. Each write batch ends in a SELECT, so one scalar call returns
' either the new identity or the affected row count. All calls use ConnectionString, which the
' constructor fills from CONFIG when it is available.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports System.Data.SqlClient
Namespace eBOOK.DataLayer
Public Class CLS_ReportQuestionDAL
    Public Property ConnectionString As String
    ''' <summary>
    ''' ConnectionString stays Nothing when CONFIG is absent or has an empty SystemConnectionString,
    ''' so the caller must then set the property before calling any query method.
    ''' </summary>
    Sub New()
        If Not CONFIG Is Nothing Then
            If Not String.IsNullOrEmpty(CONFIG.SystemConnectionString) Then
                ConnectionString = CONFIG.SystemConnectionString
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns Nothing without touching the database when Id is zero or negative, but throws when a
    ''' positive Id matches no row, so callers have to handle both outcomes.
    ''' </summary>
    Public Function GetVariable(Id As Integer) As CLS_ReportQuestionInfo
        Dim lsSQL As String
        Dim ldtTable As DataTable
        Dim lritem As DataRow
        Dim lrVariable As CLS_ReportQuestionInfo = Nothing
        If Id > 0 Then
            lsSQL = "select * from dbconf_variablesx where id = " & Id
            ldtTable = SqlHelper.ExecuteDatatable(lsSQL, ConnectionString)
            If ldtTable IsNot Nothing AndAlso ldtTable.Rows.Count > 0 Then
                ' Only the first row is mapped; any further rows with the same id are ignored.
                lritem = ldtTable.Rows(0)
                lrVariable = GetVariable(lritem)
            Else
                Throw New Exception("No recibí correctamente el parámetro de Id")
            End If
        End If
        Return lrVariable
    End Function

    ''' <summary>
    ''' Text columns read through ToString.Trim turn a database NULL into an empty string. Numeric
    ''' and boolean columns are assigned only when not NULL; otherwise they keep the value a new
    ''' CLS_ReportQuestionInfo starts with. The row must contain every column named here, as a
    ''' select * over dbconf_variablesx provides.
    ''' </summary>
    Public Function GetVariable(Row As DataRow) As CLS_ReportQuestionInfo
        Dim lr As New CLS_ReportQuestionInfo
        With lr
            .FieldName = Row("CAMPO").ToString.Trim
            .CompareOperator = Row("COMPARATIVO").ToString.Trim
            .FilterPrompt = Row("DESCRIPCION").ToString.Trim
            .DefaultValue = Row("DEFVALUE").ToString.Trim

            If Not IsDBNull(Row("ID")) Then
                .Id = CInt(Row("ID"))
            End If

            If Not IsDBNull(Row("ID_CONF")) Then
                .ReportId = CInt(Row("ID_CONF"))
            End If

            If Not IsDBNull(Row("HELPID")) Then
                .HelpId = CInt(Row("HELPID"))
            End If
            ' These three columns are read with CStr, with no NULL check and no trim, so a NULL in
            ' any of them makes the conversion throw instead of yielding an empty string.
            .FieldTable = CStr(Row("TABLADATO"))
            .FieldType = CStr(Row("TIPO_DATO"))
            .FilterName = CStr(Row("VARIABLE"))
            If Not IsDBNull(Row("SoloLectura")) Then
                .SoloLectura = CBool(Row("SoloLectura"))
            End If
            If Not IsDBNull(Row("Obligatorio")) Then
                .Obligatorio = CBool(Row("Obligatorio"))
            End If
            If Not IsDBNull(Row("ENVIRONMENTVARIABLE")) Then
                .EnvironmentVariable = CInt(Row("ENVIRONMENTVARIABLE"))
            End If
            .FiltroPadre = Row("FiltroPadre").ToString.Trim
            If Not IsDBNull(Row("AyudaMultiple")) Then
                .AyudaMultiple = CBool(Row("AyudaMultiple"))
            End If
        End With
        Return lr

    End Function

    ''' <summary>
    ''' Id is left out of the column list, so the table assigns it; the trailing select
    ''' SCOPE_IDENTITY() makes ExecuteScalar return that new key, which CInt converts from the
    ''' numeric value SQL Server returns. Booleans are written as 1 or 0, so Obligatorio True and
    ''' SoloLectura False produce "1, 0" in the values list.
    ''' </summary>
    Public Function Insert(ReportQuestionInfo As CLS_ReportQuestionInfo) As Integer
        Dim lsSQL As String
        lsSQL = "insert into dbconf_variablesx (variable, descripcion, tipo_dato, tabladato, campo, comparativo, " & _
                                               "defvalue, id_conf, helpid, EnvironmentVariable, Obligatorio, SoloLectura, FiltroPadre, AyudaMultiple) " & vbNewLine & _
                "values('" & sqlEscape(ReportQuestionInfo.FilterName) & "', " & _
                        "'" & sqlEscape(ReportQuestionInfo.FilterPrompt) & "', " & _
                        "'" & sqlEscape(ReportQuestionInfo.FieldType) & "', " & _
                        "'" & sqlEscape(ReportQuestionInfo.FieldTable) & "', " & _
                        "'" & sqlEscape(ReportQuestionInfo.FieldName) & "', " & _
                        "'" & sqlEscape(ReportQuestionInfo.CompareOperator) & "', " & _
                        "'" & sqlEscape(ReportQuestionInfo.DefaultValue) & "', " & _
                        ReportQuestionInfo.ReportId & ", " & _
                        ReportQuestionInfo.HelpId & ", " & _
                        ReportQuestionInfo.EnvironmentVariable & ", " & _
                        IIf(ReportQuestionInfo.Obligatorio, 1, 0) & ", " & _
                        IIf(ReportQuestionInfo.SoloLectura, 1, 0) & ", '" & _
                        sqlEscape(ReportQuestionInfo.FiltroPadre) & "', " & _
                        IIf(ReportQuestionInfo.AyudaMultiple, 1, 0) & ");  select SCOPE_IDENTITY() as Id" & vbNewLine

        Return CInt(SqlHelper.ExecuteScalar(lsSQL, ConnectionString))
    End Function
    Public Function Update(ReportQuestionInfo As CLS_ReportQuestionInfo) As Integer
        Dim lsSQL As String
        lsSQL = "update dbconf_variablesx set" &
                " variable = '" & sqlEscape(ReportQuestionInfo.FilterName) & "'" &
                ", descripcion = '" & sqlEscape(ReportQuestionInfo.FilterPrompt) & "'" &
                ", tipo_dato = '" & sqlEscape(ReportQuestionInfo.FieldType) & "'" &
                ", tabladato = '" & sqlEscape(ReportQuestionInfo.FieldTable) & "'" &
                ", Campo = '" & sqlEscape(ReportQuestionInfo.FieldName) & "'" &
                ", comparativo = '" & sqlEscape(ReportQuestionInfo.CompareOperator) & "'" &
                ", defvalue = '" & sqlEscape(ReportQuestionInfo.DefaultValue) & "'" &
                ", id_conf = " & ReportQuestionInfo.ReportId &
                ", helpid = " & ReportQuestionInfo.HelpId &
                ", EnvironmentVariable = " & ReportQuestionInfo.EnvironmentVariable &
                ", Obligatorio = " & IIf(ReportQuestionInfo.Obligatorio, 1, 0) & ", " &
                "SoloLectura = " & IIf(ReportQuestionInfo.SoloLectura, 1, 0) & ", " &
                "FiltroPadre = '" & sqlEscape(ReportQuestionInfo.FiltroPadre) & "', " &
                "AyudaMultiple = " & IIf(ReportQuestionInfo.AyudaMultiple, "1", "0") &
                " where id = " & ReportQuestionInfo.Id & _
                ";  select @@rowcount as Updated"
        Return CInt(Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(lsSQL, ConnectionString))
    End Function
    ''' <summary>
    ''' Returns every row unfiltered as a raw DataTable. The column list leaves out tabladato and
    ''' id_conf, so these rows cannot be passed to GetVariable(Row), which reads both.
    ''' </summary>
    Public Function GetSimpleHelpQuestionTable() As DataTable
        Dim lsSQL As String
        lsSQL = "select id,Variable,descripcion,tipo_dato,comparativo,campo,defvalue,helpid,environmentvariable,Obligatorio,SoloLectura,FiltroPadre,AyudaMultiple from dbCONF_VARIABLESX"
        GetSimpleHelpQuestionTable = SqlHelper.ExecuteDatatable(lsSQL, ConnectionString)
    End Function


    ''' <summary>
    ''' Returns the number of rows deleted: 0 when no row has that id.
    ''' </summary>
    Public Function Delete(ByVal Id As Integer) As Integer
        Dim lsSQL As String
        lsSQL = String.Format("delete dbconf_variablesx where id = {0} ; select @@rowcount as Deleted;", Id)
        Return CInt(Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(lsSQL, ConnectionString))
    End Function

    ''' <summary>
    ''' Builds a query-by-example search in which each of nine properties becomes an and-joined
    ''' filter only when it differs from the value in a freshly constructed CLS_ReportQuestionInfo.
    ''' For example, with only FieldName set to CLIENTE and ReportId to 5, the SQL becomes select *
    ''' from dbConf_variablesx where Campo = 'CLIENTE' and id_conf = 5. Properties such as
    ''' Obligatorio, SoloLectura or FiltroPadre never filter.
    ''' </summary>
    Public Function FindBy(ByVal Variable As CLS_ReportQuestionInfo) As List(Of CLS_ReportQuestionInfo)
        Dim lsSQL As String
        Dim lWHERE As String = ""
        Dim ldtExistencia As DataTable
        Dim lrExistencia As List(Of CLS_ReportQuestionInfo)
        Dim lrdefault As New CLS_ReportQuestionInfo
        Try
            If Not Variable Is Nothing Then
                With Variable
                    ' String comparisons ignore case, so a value that differs from the default
                    ' only in letter case counts as unset and adds no filter.
                    If String.Compare(.FieldName, lrdefault.FieldName, True) <> 0 Then
                        If lWHERE = "" Then
                            lWHERE = lWHERE & "Campo = '" & sqlEscape(.FieldName) & "'"
                        Else
                            lWHERE = lWHERE & " and Campo = '" & sqlEscape(.FieldName) & "'"
                        End If
                    End If

                    If String.Compare(.CompareOperator, lrdefault.CompareOperator, True) <> 0 Then
                        If lWHERE = "" Then
                            lWHERE = lWHERE & "comparativo = '" & sqlEscape(.CompareOperator) & "'"
                        Else
                            lWHERE = lWHERE & " and comparativo = '" & sqlEscape(.CompareOperator) & "'"
                        End If
                    End If

                    If String.Compare(.DefaultValue, lrdefault.DefaultValue, True) <> 0 Then
                        If lWHERE = "" Then
                            lWHERE = lWHERE & "defvalue = '" & sqlEscape(.DefaultValue) & "'"
                        Else
                            lWHERE = lWHERE & " and defvalue = '" & sqlEscape(.DefaultValue) & "'"
                        End If
                    End If

                    If String.Compare(.FilterPrompt, lrdefault.FilterPrompt, True) <> 0 Then
                        If lWHERE = "" Then
                            lWHERE = lWHERE & "descripcion = '" & sqlEscape(.FilterPrompt) & "'"
                        Else
                            lWHERE = lWHERE & " and descripcion = '" & sqlEscape(.FilterPrompt) & "'"
                        End If
                    End If

                    If .HelpId <> lrdefault.HelpId Then
                        If lWHERE = "" Then
                            lWHERE = lWHERE & "helpid = " & .HelpId
                        Else
                            lWHERE = lWHERE & " and helpid = " & .HelpId
                        End If
                    End If

                    If .Id <> lrdefault.Id Then
                        If lWHERE = "" Then
                            lWHERE = lWHERE & "id = " & .Id
                        Else
                            lWHERE = lWHERE & " and id = " & .Id
                        End If
                    End If

                    If .ReportId <> lrdefault.ReportId Then
                        If lWHERE.Trim = "" Then
                            lWHERE = lWHERE & "id_conf = " & .ReportId
                        Else
                            lWHERE = lWHERE & " and id_conf = " & .ReportId
                        End If
                    End If

                    If String.Compare(.FieldTable, lrdefault.FieldTable, True) <> 0 Then
                        If lWHERE = "" Then
                            lWHERE = lWHERE & "tabladato = '" & sqlEscape(.FieldTable) & "'"
                        Else
                            lWHERE = lWHERE & " and tabladato = '" & sqlEscape(.FieldTable) & "'"
                        End If
                    End If

                    If String.Compare(.FieldType, lrdefault.FieldType, True) <> 0 Then
                        If lWHERE = "" Then
                            lWHERE = lWHERE & "tipo_dato = '" & sqlEscape(.FieldType) & "'"
                        Else
                            lWHERE = lWHERE & " and tipo_dato = '" & sqlEscape(.FieldType) & "'"
                        End If
                    End If

                    If String.Compare(.FilterName, lrdefault.FilterName, True) <> 0 Then
                        If lWHERE.Trim = "" Then
                            lWHERE = lWHERE & "variable = '" & sqlEscape(.FilterName) & "'"
                        Else
                            lWHERE = lWHERE & " and variable = '" & sqlEscape(.FilterName) & "'"
                        End If
                    End If

                    ' When no property differs from the defaults, no query runs and FindBy is
                    ' never assigned, so the function returns Nothing rather than an empty list.
                    If lWHERE.Trim <> String.Empty Then
                        lWHERE = " where " & lWHERE
                        lsSQL = "select * from dbConf_variablesx " & lWHERE
                        ldtExistencia = SqlHelper.ExecuteDatatable(lsSQL, ConnectionString)

                        ' A search that matches nothing returns an empty list, which is distinct
                        ' from the Nothing returned when there were no filters.
                        lrExistencia = New List(Of CLS_ReportQuestionInfo)()
                        If ldtExistencia IsNot Nothing AndAlso ldtExistencia.Rows.Count > 0 Then
                            For Each Row As DataRow In ldtExistencia.Rows
                                ' Rows whose id is NULL are skipped and not mapped.
                                If Not IsDBNull(Row("id")) Then
                                    lrExistencia.Add(GetVariable(Row))
                                End If
                            Next
                        End If

                        FindBy = lrExistencia
                    End If
                End With
            Else
                ' A Nothing argument throws here; the Catch below writes the message to the
                ' console and rethrows the same exception.
                Throw New Exception("No recibí una referencia al objecto Conf_Variablex")
            End If
        Catch ex As Exception
            Console.WriteLine("CLS_SucurOrders.GetBookId: " & ex.Message)
            Throw ex
        End Try
    End Function

End Class
End Namespace
