' Manages report definitions stored in dbconf_reportes, on top of CLS_CONF_REPORTES. It checks
' that a report name is free before inserting, generates a SQL Server stored procedure from a
' report's SQL text and its typed variables, searches reports with a filter object, and returns
' id/name lists. Every query is assembled as a string. SqlText and SqlIdentifier escape values
' that go into quoted literals or bracketed names. UpdateBaseStoredProcedure reads variables by Id
' and updates the row with that Id, so Id, Nombre and SentenciaSql must already be set before it
' is called.
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBOOK.DataLayer
Public Class CLS_Report
    Inherits CLS_CONF_REPORTES

    ''' <summary>
    ''' Prefix of every generated procedure name. UpdateBaseStoredProcedure appends the trimmed,
    ''' upper-cased name, so "ventas" becomes usp_RPT_VENTAS. CreateStoredProcedure also appends "_"
    ''' and the current user's initials.
    ''' </summary>
    Public Const SPBaseName As String = "usp_RPT_"

#Region "CONSTRUCTORS"

    ''' <summary>
    ''' FindBy and SimpleHelp_findBy use a parameterless instance as the template of default values:
    ''' every filter field that differs from it becomes a criterion.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' FindBy builds each of its results with this id-based constructor.
    ''' </summary>
    Public Sub New(ByVal ReportId As Integer)
        MyBase.New(ReportId)
    End Sub


    Public Sub New(ReportName As String)
        MyBase.New(ReportName)
    End Sub

#End Region

    ''' <summary>
    ''' Escapes text for use inside a single-quoted SQL literal by doubling each quote, so O'Neil
    ''' becomes O''Neil. Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function SqlText(value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Escapes a name placed inside [ ] by doubling each closing bracket, so A]B becomes A]]B.
    ''' </summary>
    Private Shared Function SqlIdentifier(value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("]", "]]")
    End Function

    ''' <summary>
    ''' Never returns False: a blank name or a name already used by an active ('A') report throws,
    ''' and the message is re-wrapped with this method's name. A name held only by reports in
    ''' another status passes.
    ''' </summary>
    Private Function IsValidForInsert() As Boolean
        Try
            If Me.Nombre.Trim = "" Then Throw New Exception("Debe seleccionar un nombre para el reporte.")

            ' Yields 1 when an active report already has this exact name and 0 otherwise.
            Dim query As String = String.Format("if exists(select id from dbconf_reportes where nombre = '{0}' and estatus = 'A') select 1; else select 0;",
                                                SqlText(Nombre))
            Dim resp As Integer = CInt(SQLDisconectedSchema.ExecuteScalar(query, CONFIG.SystemConnectionString))

            If resp = 1 Then Throw New Exception("El nombre del reporte ya está en uso, favor de elegir otro nombre.")

            Return True
        Catch ex As Exception
            Dim message = "CLS_Report.IsValidForInsert: " & ex.Message
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
    End Function

    ''' <summary>
    ''' Because validation only returns True or throws, the base Insert runs only for a non-blank
    ''' name that no active report uses.
    ''' </summary>
    Public Overrides Function Insert() As Integer
        If IsValidForInsert() Then
            Return MyBase.Insert()
        Else
        End If
    End Function

    ''' <summary>
    ''' Regenerates usp_RPT_&lt;NAME&gt; from SentenciaSql with one parameter per typed variable. It
    ''' then records that name in the report row, and both steps share one transaction.
    ''' </summary>
    Public Sub UpdateBaseStoredProcedure()
        Try
            Dim Sb As New Text.StringBuilder
            Dim SbSql As New Text.StringBuilder
            ' The where on rep.id keeps only the variable rows linked to this report.
            Dim Query As String = String.Format("select var.variable, var.tipo_dato from dbconf_variablesx var left outer join dbconf_reportes rep on var.id_conf = rep.id where rep.id = {0}", Id)

            Dim table As DataTable = SQLDisconectedSchema.ExecuteDatatable(Query, CONFIG.SystemConnectionString)

            If Not (table Is Nothing) AndAlso table.Rows.Count > 0 Then
                For Each Row As DataRow In table.Rows
                    If Not String.IsNullOrEmpty(Row("tipo_dato").ToString.Trim) Then
                        ' Maps each type word to a SQL type, and rows with an unknown type add
                        ' nothing. Example: (@desde, FECHA) then (@clave, CLAVE) yields " @desde
                        ' datetime,  @clave nvarchar(50)". The first entry gets no comma because
                        ' the builder is still empty.
                        Select Case Row("tipo_dato").ToString.Trim.ToUpper
                            Case "TEXTO"
                                Sb.AppendFormat("{0} {1} nvarchar(1000)", IIf(Not Sb.ToString.Trim = "", ", ", ""), Row("variable").ToString.Trim)
                            Case "FECHA"
                                Sb.AppendFormat("{0} {1} datetime", IIf(Not Sb.ToString.Trim = "", ", ", ""), Row("variable").ToString.Trim)
                            Case "CLAVE"
                                Sb.AppendFormat("{0} {1} nvarchar(50)", IIf(Not Sb.ToString.Trim = "", ", ", ""), Row("variable").ToString.Trim)
                            Case "NUMERO"
                                Sb.AppendFormat("{0} {1} float", IIf(Not Sb.ToString.Trim = "", ", ", ""), Row("variable").ToString.Trim)
                            Case Else

                        End Select
                    End If
                Next
            End If

            ' Looks for an existing procedure with the same upper-cased name to decide between
            ' CREATE and ALTER, because CREATE fails on a name that already exists.
            Query = "IF OBJECT_ID('dbo.usp_RPT_" & SqlText(Nombre.Trim.ToUpper) & "') IS NOT NULL SELECT 1 AS REPONSE ELSE SELECT 0 AS RESPONSE;"
            Dim response As Integer = CInt(SQLDisconectedSchema.ExecuteScalar(Query, CONFIG.SystemConnectionString))
            Dim isAlter As Boolean

            Dim createAlter As String

            If response = 1 Then
                createAlter = String.Format("ALTER PROCEDURE [dbo].[{0}{1}] ", SPBaseName, SqlIdentifier(Nombre.Trim.ToUpper))
                isAlter = True
            Else
                createAlter = String.Format("CREATE PROCEDURE [dbo].[{0}{1}] ", SPBaseName, SqlIdentifier(Nombre.Trim.ToUpper))
                isAlter = False
            End If

            ' Only comment lines come before CREATE/ALTER, which SQL Server requires to be the
            ' first statement of its batch. Anything else prepended here would make the batch
            ' fail.
            SbSql.AppendLine("-- Author:" & vbTab & vbTab & "MINETRA Code Generator")
            SbSql.AppendLine(String.Format("-- Create date: {0}", Now()))
            SbSql.AppendLine("-- Clase/Modulo: Ralrira.eBook.CLS_Report.UpdateBaseStoredProcedure")
            SbSql.AppendLine("-- =============================================")
            SbSql.AppendLine(createAlter)
            ' With no typed variables, no parameter line is written and the procedure takes no
            ' parameters.
            If Not Sb.ToString.Trim = "" Then SbSql.AppendLine(Sb.ToString)
            SbSql.AppendLine("AS")
            SbSql.AppendLine("BEGIN")
            ' The report's SQL text becomes the procedure body exactly as stored.
            SbSql.Append(SentenciaSql)
            SbSql.AppendLine("")
            SbSql.AppendLine("END")

            ' The procedure DDL and the STOREDPROC update run on one connection and transaction,
            ' so the row only points at the procedure if both statements succeed.
            Using cn As New SqlClient.SqlConnection(CONFIG.SystemConnectionString)
                cn.Open()

                Dim T As SqlClient.SqlTransaction = cn.BeginTransaction(IsolationLevel.ReadCommitted)
                Dim completed As Boolean = False

                Try

                    Using CM As New SqlClient.SqlCommand(SbSql.ToString, cn, T)
                        CM.ExecuteNonQuery()
                    End Using

                    ' Stores the procedure name in the report row and returns the number of rows
                    ' updated.
                    Query = String.Format("UPDATE dbCONF_REPORTES SET STOREDPROC = '{0}{1}' WHERE ID = {2}; select @@rowcount as updated",
                                  SPBaseName, SqlText(Nombre.Trim.ToUpper), Id)
                    Using Cm As New SqlClient.SqlCommand(Query, cn, T)
                        response = CInt(Cm.ExecuteScalar)
                    End Using
                    completed = True

                Finally

                    ' completed is set only after both commands ran. If either throws, the
                    ' transaction is rolled back and the exception reaches the outer Catch, which
                    ' re-wraps it.
                    If completed AndAlso response >= 0 Then
                        T.Commit()
                    Else
                        T.Rollback()
                    End If

                    ' The Using block also disposes the connection. This Close just ends it before
                    ' leaving the Finally.
                    If Not (cn Is Nothing) Then cn.Close()

                End Try

            End Using
        Catch ex As Exception
            Dim message As String = "CLS_Report.UpdateBaseStoredProcedure: " & ex.Message
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
    End Sub

#Region "FINDBY"
    ''' <summary>
    ''' Turns a filter report into a where clause, queries matching ids, and loads each match
    ''' through the id constructor. Estatus and "tablero = 0" are always part of the filter. The
    ''' result is Nothing when nothing matches, and a Nothing filter throws.
    ''' </summary>
    Public Shared Function FindBy(Reporte As CLS_Report) As CLS_Report()
        Dim Criterios As String = ""
        Dim Items() As CLS_Report = Nothing

        Try

            If Not (Reporte Is Nothing) Then

                Dim defaultReport As New CLS_Report

                ' A field equal to its default value adds no criterion, so a filter cannot select
                ' rows where that field holds its default value.
                If Not Reporte.Basico = defaultReport.Basico Then
                    If Criterios.Trim = String.Empty Then
                        Criterios &= "basico = " & IIf(Reporte.Basico, 1, 0)
                    Else
                        Criterios &= " and basico = " & IIf(Reporte.Basico, 1, 0)
                    End If
                End If

                If Not Reporte.Common_Template = defaultReport.Common_Template Then
                    If Criterios.Trim = String.Empty Then
                        Criterios &= "common_template = " & IIf(Reporte.Common_Template, 1, 0)
                    Else
                        Criterios &= " and Common_template = " & IIf(Reporte.Common_Template, 1, 0)
                    End If
                End If

                ' Estatus is added unconditionally, even when it equals the default.
                If Criterios.Trim = String.Empty Then
                    Criterios &= "estatus = '" & SqlText(Reporte.Estatus) & "'"
                Else
                    Criterios &= " and estatus = '" & SqlText(Reporte.Estatus) & "'"
                End If

                If Not (Reporte.Id = defaultReport.Id) Then
                    If Criterios.Trim = String.Empty Then
                        Criterios &= "id = " & Reporte.Id
                    Else
                        Criterios &= " and id = " & Reporte.Id
                    End If
                End If

                ' The comparison with the default trims and ignores case, but the SQL condition
                ' uses the name exactly as given.
                If Not Reporte.Nombre.Trim.ToUpper = defaultReport.Nombre.Trim.ToUpper Then
                    If Criterios.Trim = String.Empty Then
                        Criterios &= "nombre = '" & SqlText(Reporte.Nombre) & "'"
                    Else
                        Criterios &= " and nombre = '" & SqlText(Reporte.Nombre) & "'"
                    End If
                End If

                If Not Reporte.ReporteX = defaultReport.ReporteX Then
                    If Criterios.Trim = String.Empty Then
                        Criterios &= "reportex = " & Reporte.ReporteX
                    Else
                        Criterios &= " and reportex = " & Reporte.ReporteX
                    End If
                End If

                If Not Reporte.StoredProc.Trim.ToUpper = defaultReport.StoredProc.Trim.ToUpper Then
                    If Criterios.Trim = String.Empty Then
                        Criterios &= "storedproc = '" & SqlText(Reporte.StoredProc) & "'"
                    Else
                        Criterios &= " and storedproc = '" & SqlText(Reporte.StoredProc) & "'"
                    End If
                End If


                If Criterios.Trim <> String.Empty Then
                    ' Example: Id 5 and Estatus "A", with all else default, gives " where estatus
                    ' = 'A' and id = 5 and tablero = 0;".
                    Criterios = " where " & Criterios & " and tablero = 0;"
                Else
                    Criterios = " where tablero = 0;"
                End If

                Dim Query As String = String.Format("select id from dbConf_Reportes {0}", Criterios)
                Dim table As DataTable = SQLDisconectedSchema.ExecuteDatatable(Query, CONFIG.SystemConnectionString)

                If (table IsNot Nothing) AndAlso (table.Rows.Count > 0) Then

                    ' Starts from an empty array and grows it by one slot per row. Each element is
                    ' a full report loaded by its id, which means one more load per match.
                    ReDim Items(-1)

                    For Each row As DataRow In table.Rows
                        ReDim Preserve Items(Items.Length)
                        Items(Items.Length - 1) = New CLS_Report(CInt(row("id")))
                    Next

                    ' Assigned only when rows were found; otherwise the function returns Nothing.
                    FindBy = Items

                End If


            Else
                Throw New Exception("El objeto que se recibió no contiene referencia a objeto CLS_REPORT")
            End If

        Catch ex As Exception
            Dim message As String = String.Format("CLS_REPORT.FindBy: {0}", ex.Message)
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
    End Function

    ''' <summary>
    ''' Same criteria as FindBy, but a single query fills only Id and Nombre of each result, and the
    ''' other fields keep their default values. A Nothing filter only writes a console message and
    ''' returns Nothing instead of throwing.
    ''' </summary>
    Public Shared Function SimpleHelp_findBy(Report As CLS_Report) As CLS_Report()
        Dim Criterios As String = ""
        Dim Items() As CLS_Report = Nothing

        Try

            If Not (Report Is Nothing) Then

                Dim defaultReport As New CLS_Report

                If Not Report.Basico = defaultReport.Basico Then
                    If Criterios.Trim = String.Empty Then
                        Criterios &= "basico = " & IIf(Report.Basico, 1, 0)
                    Else
                        Criterios &= " and basico = " & IIf(Report.Basico, 1, 0)
                    End If
                End If

                If Not Report.Common_Template = defaultReport.Common_Template Then
                    If Criterios.Trim = String.Empty Then
                        Criterios &= "common_template = " & IIf(Report.Common_Template, 1, 0)
                    Else
                        Criterios &= " and Common_template = " & IIf(Report.Common_Template, 1, 0)
                    End If
                End If

                If Criterios.Trim = String.Empty Then
                    Criterios &= "estatus = '" & SqlText(Report.Estatus) & "'"
                Else
                    Criterios &= " and estatus = '" & SqlText(Report.Estatus) & "'"
                End If

                If Not (Report.Id = defaultReport.Id) Then
                    If Criterios.Trim = String.Empty Then
                        Criterios &= "id = " & Report.Id
                    Else
                        Criterios &= " and id = " & Report.Id
                    End If
                End If

                If Not Report.Nombre.Trim.ToUpper = defaultReport.Nombre.Trim.ToUpper Then
                    If Criterios.Trim = String.Empty Then
                        Criterios &= "nombre = '" & SqlText(Report.Nombre) & "'"
                    Else
                        Criterios &= " and nombre = '" & SqlText(Report.Nombre) & "'"
                    End If
                End If

                If Not Report.ReporteX = defaultReport.ReporteX Then
                    If Criterios.Trim = String.Empty Then
                        Criterios &= "reportex = " & Report.ReporteX
                    Else
                        Criterios &= " and reportex = " & Report.ReporteX
                    End If
                End If

                If Not Report.StoredProc.Trim.ToUpper = defaultReport.StoredProc.Trim.ToUpper Then
                    If Criterios.Trim = String.Empty Then
                        Criterios &= "storedproc = '" & SqlText(Report.StoredProc) & "'"
                    Else
                        Criterios &= " and storedproc = '" & SqlText(Report.StoredProc) & "'"
                    End If
                End If


                If Criterios.Trim <> String.Empty Then
                    Criterios = " where " & Criterios & " and tablero = 0;"
                Else
                    Criterios = " where tablero = 0;"
                End If

                Dim Query As String = "select id, nombre from dbConf_Reportes " & Criterios
                Dim table As DataTable = SqlHelper.ExecuteDatatable(Query, CONFIG.SystemConnectionString)

                If (table IsNot Nothing) AndAlso (table.Rows.Count > 0) Then

                    ReDim Items(-1)

                    For Each row As DataRow In table.Rows
                        ReDim Preserve Items(Items.Length)
                        Items(Items.Length - 1) = New CLS_Report
                        Items(Items.Length - 1).Id = CInt(row("id"))
                        ' Names are trimmed before being stored in the results.
                        Items(Items.Length - 1).Nombre = row("nombre").ToString.Trim
                    Next

                    SimpleHelp_findBy = Items

                End If


            Else
                Console.WriteLine("El objeto que se recibió no contiene referencia a objeto CLS_REPORT")
            End If

        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_REPORT.SimpleHelp_findBy(" & ex.TargetSite.Name & "): " & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Creates or alters a procedure named usp_RPT_&lt;NAME&gt;_&lt;initials of gUsuario&gt; with
    ''' ReportQuery as its body, and returns that name. On any error it shows a message box and
    ''' returns an empty string instead of throwing.
    ''' </summary>
    Public Shared Function CreateStoredProcedure(ReportName As String, ReportQuery As String) As String
        CreateStoredProcedure = ""
        Try
            Dim spName = SPBaseName & ReportName.Trim.ToUpper & "_" & gUsuario.Iniciales
            ' The name is bracket-escaped for the [dbo].[...] form and then quote-escaped because
            ' it sits inside the N'...' literal. The batch has no else branch, so it yields a row
            ' only when the procedure exists.
            Dim sql As String = "if exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[" & SqlText(SqlIdentifier(spName)) & "]') and OBJECTPROPERTY(id, N'IsProcedure') = 1)" & Chr(13) & Chr(10)
            sql &= "SELECT 1 AS RESPUESTA;"
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(sql, CONFIG.SystemConnectionString)


            Dim createAlter, sqlSP As String
            Dim res As Integer
            Dim alter As Boolean

            ' No rows, or no table at all, means the procedure does not exist yet, so CREATE is
            ' used.
            If Not (dt Is Nothing) AndAlso dt.Rows.Count > 0 Then
                createAlter = "ALTER PROCEDURE [dbo].[" & SqlIdentifier(spName) & "] " & Chr(13) & Chr(10)
                alter = True
            Else
                createAlter = "CREATE PROCEDURE [dbo].[" & SqlIdentifier(spName) & "] " & Chr(13) & Chr(10)
                alter = False
            End If

            sqlSP = "-- Author:" & Chr(9) & Chr(9) & "Ing. Jorge Ramírez" & Chr(13) & Chr(10)
            sqlSP &= "-- Create date: " & Now() & Chr(13) & Chr(10)
            sqlSP &= "-- Description:" & Chr(9) & "Query Reporteador" & Chr(13) & Chr(10)
            sqlSP &= "-- Clase/Modulo: RPT_REPORTEADOR" & Chr(13) & Chr(10)
            sqlSP &= "-- =============================================" & Chr(13) & Chr(10)
            sqlSP &= createAlter
            sqlSP &= "AS" & Chr(13) & Chr(10)
            sqlSP &= "BEGIN" & Chr(13) & Chr(10)
            ' ReportQuery is inserted verbatim as the body, followed by a blank line before END.
            sqlSP &= ReportQuery & Chr(13) & Chr(10)
            sqlSP &= Chr(13) & Chr(10)
            sqlSP &= "END" & Chr(13) & Chr(10)

            res = SqlHelper.ExecuteNonQuery(sqlSP, CONFIG.SystemConnectionString)

            ' The returned name is the unescaped one, with its user-initials suffix.
            CreateStoredProcedure = spName

        Catch ex As Exception
            ' Because errors go to a message box, callers see only the empty return value and no
            ' exception.
            MessageBox.Show("Error en la función createStoredProcedure(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region

#Region "SIMPLEHELP"
    ''' <summary>
    ''' Lists the id and name of every active report; unlike FindBy, it does not filter on tablero.
    ''' Exceptions are written to the console and rethrown.
    ''' </summary>
    Public Shared Function GetSimpleHelpTable() As DataTable
        GetSimpleHelpTable = Nothing
        Try
            Dim query As String = "Select id, nombre from dbconf_reportes where estatus = 'A';"
            GetSimpleHelpTable = SqlHelper.ExecuteDatatable(query, CONFIG.SystemConnectionString)
        Catch ex As Exception
            Console.WriteLine("CLS_REPORT.GetSimpleHelpTable: " & ex.Message)
            Throw ex
        End Try
    End Function
#End Region
End Class
End Namespace
