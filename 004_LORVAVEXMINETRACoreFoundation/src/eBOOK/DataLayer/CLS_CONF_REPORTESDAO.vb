' Keeps report definitions in dbconf_reportes and builds the SQL Server stored procedures that run
' them; a second class updates book header tables. The lookups build a WHERE clause by comparing
' each field of a probe CLS_ReportInfo with a newly constructed instance. They add a condition
' only for fields that differ. UpdateBaseStoredProcedure turns the report's rows in
' dbconf_variablesx into a parameter list, creates or alters the usp_RPT_ procedure, and writes
' its name back to the report row in one transaction. CLS_INTEGRATOR finds a book's header table
' through CLS_MAESTRA and then reads or rewrites rows in it with SQL built as strings.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports System.Text
Imports System.Collections.Generic
Imports System.Windows.Forms
Namespace eBOOK.DataLayer
Partial Public Class CLS_Conf_ReportesDAL
	Inherits CLS_BaseConf_ReportesDAL
	''' <summary>
	''' Prefix for generated report procedures. UpdateBaseStoredProcedure appends the trimmed,
	''' upper-cased report name, so a report named "ventas" maps to usp_RPT_VENTAS.
	''' </summary>
	Public Const SPBaseName As String = "usp_RPT_"

	''' <summary>
	''' Signals every failure by throwing, so a normal return is always True. The duplicate check
	''' uses the name as given, not trimmed, and looks only at active ('A') reports.
	''' </summary>
	Private Function IsValidForInsert(ReportInfo As CLS_ReportInfo) As Boolean
		' Name must not be Nothing, because Trim would then throw a NullReferenceException.
		If ReportInfo.Name.Trim() = "" Then
			Throw New Exception("Debe seleccionar un nombre para el reporte.")
		Else
			' Doubling single quotes keeps the name inside its string literal. The batch returns 1
			' when the name is taken and 0 otherwise.
			Dim sqlQry As String = String.Format("if exists(select id from dbconf_reportes where nombre = '{0}' and estatus = 'A') select 1; else select 0;", Replace(ReportInfo.Name, "'", "''"))
			Dim result As Integer = CType(SqlHelper.ExecuteScalar(sqlQry, ConnectionString), Integer)
			If result = 1 Then
				Throw New Exception(String.Format("El nombre del reporte [{0}] ya está en uso, favor de elegir otro nombre.", ReportInfo.Name.Trim()))
			End If
		End If
		Return True
	End Function

	''' <summary>
	''' Doubles closing brackets so the name can sit inside [ ] delimiters, e.g. "A]B" becomes
	''' "A]]B". Callers double quotes separately where the identifier also lands inside a string
	''' literal.
	''' </summary>
	Private Shared Function EscapeIdentifier(name As String) As String
		Return name.Replace("]", "]]")
	End Function

	Public Function ClearQuestions(ReportInfo As CLS_ReportInfo) As Integer
		Try
			' Removes all variable rows for the report id and returns the number deleted through
			' @@Rowcount. The catch rethrows only the message.
			Dim sqlQry As String = String.Format("Delete dbconf_variablesx where id_Conf = {0} select @@Rowcount ", ReportInfo.Id)
			Return CType(SqlHelper.ExecuteScalar(sqlQry, ConnectionString), Integer)
		Catch ex As Exception
			Throw New Exception(ex.Message)
		End Try
	End Function

	Public Overloads Overrides Function Insert(ReportInfo As CLS_ReportInfo) As Integer
		Dim retVal As Integer
		' A name that fails validation arrives here as an exception. On success the base class
		' insert result is returned.
		If IsValidForInsert(ReportInfo) Then
			retVal = MyBase.Insert(ReportInfo)
		Else

		End If
		Return retVal
	End Function

	Public Function UpdateBaseStoredProcedure(ReportInfo As CLS_ReportInfo) As Boolean
		Dim sql As String

		' Filtering on rep.id limits the rows to variables of that report. Each row supplies a
		' parameter name and a type tag.
		sql = String.Format("select var.variable, var.tipo_dato from dbconf_variablesx var left outer join dbconf_reportes rep on var.id_conf = rep.id where rep.id = {0}", ReportInfo.Id)

		Dim variables As DataTable = SqlHelper.ExecuteDatatable(sql, ConnectionString)
		Dim listaVariables As New StringBuilder

		If Not variables Is Nothing Then
			If variables.Rows.Count > 0 Then
				For Each row As DataRow In variables.Rows
					If Not row("tipo_dato").ToString().Trim() = "" Then
						' Maps TEXTO to nvarchar(MAX), FECHA to datetime, CLAVE to nvarchar(50)
						' and NUMERO to float. Other tags are skipped. A comma is added only once
						' text exists, so @a TEXTO then @b FECHA gives " @a nvarchar(MAX),  @b
						' datetime". The stored variable name is used verbatim as the parameter.
						Select Case row("tipo_dato").ToString().Trim().ToUpper()
							Case "TEXTO"
								listaVariables.AppendFormat("{0} {1} nvarchar(MAX)", IIf(listaVariables.ToString().Trim() <> "", ", ", ""), row("variable").ToString().Trim())
							Case "FECHA"
								listaVariables.AppendFormat("{0} {1} datetime", IIf(listaVariables.ToString().Trim() <> "", ", ", ""), row("variable").ToString().Trim())
							Case "CLAVE"
								listaVariables.AppendFormat("{0} {1} nvarchar(50)", IIf(listaVariables.ToString().Trim() <> "", ", ", ""), row("variable").ToString().Trim())
							Case "NUMERO"
								listaVariables.AppendFormat("{0} {1} float", IIf(listaVariables.ToString().Trim() <> "", ", ", ""), row("variable").ToString().Trim())
						End Select
					End If
				Next
			End If
		End If

		'Primero revisamos si el SP existe
		sql = "IF OBJECT_ID('[dbo].[usp_RPT_" + Replace(EscapeIdentifier(ReportInfo.Name.Trim.ToUpper), "'", "''") + "]') IS NOT NULL " +
			"SELECT 1 AS REPONSE ELSE SELECT 0 AS RESPONSE;"
		' A result of 1 selects ALTER instead of CREATE, so running this again for the same report
		' replaces the procedure body instead of failing.
		Dim result As Integer = SqlHelper.ExecuteScalar(sql, ConnectionString)

		Dim encabezadoSP As String = ""
		Dim actualizar As Boolean

		If result = 1 Then
			' The same trimmed, upper-cased name is used for the procedure, the STOREDPROC column
			' and ReportInfo.StoredProcedure, so the three agree.
			encabezadoSP = String.Format("ALTER PROCEDURE [dbo].[{0}{1}] ", SPBaseName, EscapeIdentifier(ReportInfo.Name.Trim.ToUpper))
			actualizar = True
		Else
			encabezadoSP = String.Format("CREATE PROCEDURE [dbo].[{0}{1}] ", SPBaseName, EscapeIdentifier(ReportInfo.Name.Trim.ToUpper))
			actualizar = False
		End If

		Dim spBase As New StringBuilder

		spBase.AppendLine("-- Author:		MINETRA Code Generator")
		spBase.AppendLine(String.Format("-- Create date: {0}", Now))
		spBase.AppendLine("-- Clase/Modulo: Ralrira.eBook.CLS_Report.UpdateBaseStoredProcedure")
		spBase.AppendLine("-- =============================================")
		spBase.AppendLine(encabezadoSP)
		' The parameter list is emitted only when at least one variable mapped; otherwise the
		' header is followed directly by AS.
		If Not listaVariables.ToString.Trim = "" Then
			spBase.AppendLine(listaVariables.ToString())
		End If
		spBase.AppendLine("AS")
		spBase.AppendLine("BEGIN")
		' The report's SQLStatement becomes the procedure body exactly as stored.
		spBase.Append(ReportInfo.SQLStatement)
		spBase.AppendLine("")
		spBase.AppendLine("END")

		Dim dataBase As SqlClient.SqlConnection
		Dim transaction As SqlClient.SqlTransaction
		' When SqlHelper.CHKConnections is set, the connection and transaction come from
		' GetCHKConnections, and this method neither commits nor closes them. Otherwise it opens
		' its own connection with a ReadCommitted transaction.
		Dim useChkConnections As Boolean = CBool(Not SqlHelper.CHKConnections Is Nothing)

		If useChkConnections Then
			Dim tupla As Tuple(Of SqlClient.SqlConnection, SqlClient.SqlTransaction) = SqlHelper.GetCHKConnections(ConnectionString)

			dataBase = tupla.Item1
			transaction = tupla.Item2
		Else
			dataBase = New SqlClient.SqlConnection(ConnectionString)
			dataBase.Open()
			transaction = dataBase.BeginTransaction(IsolationLevel.ReadCommitted)
		End If
		Try

			' The DDL and the row update share one connection and transaction. With a local
			' transaction, a failure in either rolls back both.
			Using createSQL As New SqlClient.SqlCommand(spBase.ToString(), dataBase, transaction)
				createSQL.ExecuteNonQuery()
			End Using
			' Records the procedure name with quotes doubled for the literal. result receives the
			' updated row count, 0 or more.
			sql = String.Format("UPDATE dbCONF_REPORTES SET " +
				 "STOREDPROC = '{0}{1}' WHERE ID = {2}; select @@rowcount as updated", SPBaseName, Replace(ReportInfo.Name.Trim.ToUpper, "'", "''"), ReportInfo.Id)
			Using updateSQL As New SqlClient.SqlCommand(sql, dataBase, transaction)
				result = updateSQL.ExecuteScalar()
			End Using

			' Reached only after both commands succeed, so the in-memory report matches the
			' database row.
			ReportInfo.StoredProcedure = String.Format("{0}{1}", SPBaseName, ReportInfo.Name.Trim.ToUpper)
			Return True

		Catch
			' -1 tells the Finally block to roll back before the exception goes on to the caller.
			result = -1
			Throw
		Finally
			' Only a transaction opened here is finished here. Success leaves result at 0 or more,
			' so it commits; -1 rolls back. The inner Finally closes the connection even if Commit
			' or Rollback throws.
			If SqlHelper.CHKConnections Is Nothing Then
				Try
					If result >= 0 Then
						transaction.Commit()
					Else
						transaction.Rollback()
					End If
				Finally
					If dataBase IsNot Nothing Then
						dataBase.Close()
					End If
				End Try
			End If
		End Try
	End Function

	''' <summary>
	''' Busqueda simple de reportes a nivel de clase
	''' </summary>
	Public Overloads Overrides Function FindBy(ReportInfo As CLS_ReportInfo) As List(Of CLS_ReportInfo)
		Dim reportes As List(Of CLS_ReportInfo) = Nothing
		If Not ReportInfo Is Nothing Then
			' Always limited to active reports with tablero = 0. A probe equal to a default
			' instance therefore returns every such report. A Nothing probe throws instead.
			Dim whereStm As String = "Estatus = 'A' and tablero = 0"
			Dim obj As New CLS_ReportInfo

			If ReportInfo.Id <> obj.Id Then
				whereStm += " and id = " & ReportInfo.Id
			End If
			If ReportInfo.Name <> obj.Name Then
				whereStm += " and nombre = '" & Replace(ReportInfo.Name, "'", "''") & "'"
			End If
			' Description is compared case-insensitively, so a probe differing from the default
			' only in case adds no filter.
			If String.Compare(ReportInfo.Description, obj.Description, True) <> 0 Then
				whereStm += " and [Description] = '" & Funciones.sqlEscape(ReportInfo.Description) & "'"
			End If
			If ReportInfo.ReportType <> obj.ReportType Then
				whereStm += " and ReportType = '" & Funciones.sqlEscape(ReportInfo.ReportType) & "'"
			End If
			If ReportInfo.ReporteX <> obj.ReporteX Then
				whereStm += " and reportex = " & ReportInfo.ReporteX
			End If
			' The comparison trims and upper-cases, but the filter uses the original value.
			' StoredProcedure must not be Nothing on either instance.
			If ReportInfo.StoredProcedure.Trim.ToUpper <> obj.StoredProcedure.Trim.ToUpper Then
				whereStm += " and storedproc = '" & Replace(ReportInfo.StoredProcedure, "'", "''") & "'"
			End If

			Dim strQry As String = String.Format("select * from dbConf_Reportes where {0}", whereStm)

			' A missing or empty table yields an empty list, not Nothing. Each row is converted by
			' GetReport.
			Dim reportesDt As DataTable = SqlHelper.ExecuteDatatable(strQry, ConnectionString)
			reportes = New List(Of CLS_ReportInfo)
			If Not reportesDt Is Nothing Then
				If reportesDt.Rows.Count > 0 Then
					For Each row As DataRow In reportesDt.Rows
						reportes.Add(GetReport(row))
					Next
				End If
			End If
			Return reportes
		Else
			Throw New Exception("El objeto que se recibió no contiene referencia a objeto CLS_REPORT")
		End If
	End Function


	''' <summary>
	'''   Esta función realiza búsquedas simples de Reportes dentro de la B.D.
	''' </summary>
	Public Function SimpleHelp_findBy(Report As CLS_ReportInfo) As CLS_ReportInfo()
		' Uses the same field-by-field comparison as FindBy but without the Estatus filter, and
		' reads only id and nombre. Returns Nothing when the probe is Nothing or no rows match.
		Dim strQuery As String = ""
		Dim response As CLS_ReportInfo() = Nothing

		Try
			If Not Report Is Nothing Then
				Dim ReportBlank As New CLS_ReportInfo

				If Report.Id <> ReportBlank.Id Then
					If strQuery = String.Empty Then
						strQuery += "id = " & Report.Id
					Else
						strQuery += " and id = " & Report.Id
					End If
				End If
				If Report.Name <> ReportBlank.Name Then
					If strQuery = String.Empty Then
						strQuery += "nombre = '" & Replace(Report.Name, "'", "''") & "'"
					Else
						strQuery += " and nombre = '" & Replace(Report.Name, "'", "''") & "'"
					End If
				End If
				If String.Compare(Report.Description, ReportBlank.Description, True) <> 0 Then
					If strQuery = String.Empty Then
						strQuery += "[Description] = '" & Funciones.sqlEscape(Report.Description) & "'"
					Else
						strQuery += " and [Description] = '" & Funciones.sqlEscape(Report.Description) & "'"
					End If
				End If
				If Report.ReportType <> ReportBlank.ReportType Then
					If strQuery = String.Empty Then
						strQuery += "ReportType = '" & Funciones.sqlEscape(Report.ReportType) & "'"
					Else
						strQuery += " and ReportType = '" & Funciones.sqlEscape(Report.ReportType) & "'"
					End If
				End If
				If Report.ReporteX <> ReportBlank.ReporteX Then
					If strQuery = String.Empty Then
						strQuery += "reportex = " & Report.ReporteX
					Else
						strQuery += " and reportex = " & Report.ReporteX
					End If
				End If
				If Report.StoredProcedure <> ReportBlank.StoredProcedure Then
					If strQuery = String.Empty Then
						strQuery += "storedproc = '" & Replace(Report.StoredProcedure, "'", "''") & "'"
					Else
						strQuery += " and storedproc = '" & Replace(Report.StoredProcedure, "'", "''") & "'"
					End If
				End If

				If strQuery <> String.Empty Then
					' Example: Id 5 and Name "A" give " where id = 5 and nombre = 'A' and tablero
					' = 0;". With no differing fields only tablero is filtered.
					strQuery = " where " & strQuery & " and tablero = 0;"
				Else
					strQuery = " where tablero = 0;"
				End If

				Dim sQry As String = "select id, nombre from dbConf_Reportes " & strQuery
				Dim dt As DataTable = SqlHelper.ExecuteDatatable(sQry, ConnectionString)

				If Not dt Is Nothing Then
					If dt.Rows.Count > 0 Then
						' Starts as an empty array (upper bound -1) and grows one slot per row.
						' After three rows Length is 3, and each new element is written at Length
						' - 1.
						response = New CLS_ReportInfo(-1) {}
						For Each dr As DataRow In dt.Rows
							ReDim Preserve response(response.Length)
							response(response.Length - 1) = New CLS_ReportInfo
							response(response.Length - 1).Id = dr("id")
							response(response.Length - 1).Name = dr("nombre").ToString.Trim
						Next
						Return response
					End If
				End If
			Else
				Console.WriteLine("El objeto que se recibió no contiene referencia a objeto CLS_REPORT")
			End If

		Catch ex As Exception
			' Logs to the console, then rethrows with only the message.
			Console.WriteLine("Error en la función CLS_REPORT.SimpleHelp_findBy(" & ex.TargetSite.Name & "): " & ex.Message)
			Throw New Exception(ex.Message)
		End Try
	End Function

	Public Function CreateStoredProcedure(ReportName As String, ReportQuery As String) As String
		Dim varRetorno As String = ""

		Try
			Dim dt As DataTable, sQry As String, strSP As String = ""
			' The name adds the current user's initials, e.g. "ventas" for user "AB" becomes
			' usp_RPT_VENTAS_AB. Each user therefore gets a separate procedure per report.
			strSP = SPBaseName & ReportName.Trim.ToUpper & "_" & [GLOBAL].gUsuario.Iniciales

			'Revisamos si existe el stored procedure
			sQry = "if exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[" & Replace(EscapeIdentifier(strSP), "'", "''") & "]') and OBJECTPROPERTY(id, N'IsProcedure') = 1)" & vbCrLf
			sQry += "SELECT 1 AS RESPUESTA;"

			' The query returns a row only when the procedure exists, so the row count alone
			' decides ALTER versus CREATE.
			dt = SqlHelper.ExecuteDatatable(sQry, ConnectionString)

			Dim Qry As String, strEncabezadoSP As String, bActualizando As Boolean, resp As Integer

			If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
				strEncabezadoSP = "ALTER PROCEDURE [dbo].[" & EscapeIdentifier(strSP) & "] " & vbCrLf
				bActualizando = True
			Else
				strEncabezadoSP = "CREATE PROCEDURE [dbo].[" & EscapeIdentifier(strSP) & "] " & vbCrLf
				bActualizando = False
			End If

			Qry = "-- Author:		Ing. Roberto Díaz" & vbCrLf
			Qry += "-- Create date: " & Now & vbCrLf
			Qry += "-- Description:	Query Reporteador" & vbCrLf
			Qry += "-- Clase/Modulo: RPT_REPORTEADOR" & vbCrLf
			Qry += "-- =============================================" & vbCrLf
			Qry += strEncabezadoSP
			Qry += "AS" & vbCrLf
			Qry += "BEGIN" & vbCrLf
			Qry += ReportQuery & vbCrLf
			Qry += "" & vbCrLf
			Qry += "END" & vbCrLf

			' The whole script is sent as one batch. varRetorno is set only after it runs without
			' error.
			resp = SqlHelper.ExecuteNonQuery(Qry, ConnectionString)
			varRetorno = strSP

		Catch ex As Exception
			' Errors are shown to the user and swallowed, so callers detect failure by the empty
			' string returned.
			MessageBox.Show("Error en la función createStoredProcedure(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try

		Return varRetorno
	End Function

	Public Function GetSimpleHelpTable() As DataTable
		Dim sQry As String
		' Lists active reports other than ReportType 2 and turns the type code into a label. 1
		' becomes ReportesDeLosModulos and other values become ReportesDeUsuario.
		sQry = "Select id as Id, nombre as Nombre, Description as Descripcion, case ReportType when 1 then 'ReportesDeLosModulos' when 2 then 'ReportesInternos' else 'ReportesDeUsuario' end as TipoReporte from dbconf_reportes where estatus = 'A' and ReportType <> 2;"

		Return SqlHelper.ExecuteDatatable(sQry, ConnectionString)
	End Function

	Public Function CleanReportFileAttach(ByVal IdReport As Integer) As Integer
		Try
			' Deletes attachments tied to the report id under any of three ProgramSec values and
			' returns the count from @@Rowcount.
			Dim sQry As String = String.Format("Delete dbFilesAttach where ( ProgramSec = 'dbCONF_REPORTES' or ProgramSec = 'DxReport' or ProgramSec = 'XLSReport' ) and IdSec = {0} select @@Rowcount ", IdReport)
			Return CType(SqlHelper.ExecuteScalar(sQry, ConnectionString), Integer)
		Catch ex As Exception
			Throw New Exception(ex.Message)
		End Try
	End Function

	Public Function LoadRelationships(ByVal dsTabEst As DataSet, ByVal dtTabEstNum As DataTable, ByVal dtTabEstDat As DataTable, ByVal dtTabEstCve As DataTable) As DataSet
		Try
			Dim sQry As String = ""
			' The parameters are ByVal and are replaced here, so the caller sees results only
			' through the returned DataSet.
			dsTabEst = New DataSet("dbTabEst")

			dtTabEstNum = New DataTable("Numeros")
			dtTabEstDat = New DataTable("Datos")
			dtTabEstCve = New DataTable("Claves")

			' The three queries share the columns ID, TABNOM, CAMPO1, DESCRIPCION, NOMBRE and
			' CVE_BLOQ. Each joins dbTAB_EST to a numeric, general or key document table, and that
			' table to dbCONF_BLOQ by CVE_DOC.
			sQry = "SELECT DBTAB_EST.TAB_ID AS ID, DBTAB_EST.TABNOM AS TABNOM, " + _
			"DBTAB_EST.CAMPO1 AS CAMPO1, DBDOC_NUM03.DATO_NUM AS DESCRIPCION, " +
			"DBDOC_NUM03.NOMBRE AS NOMBRE, DBCONF_BLOQ.CVE_BLOQ AS CVE_BLOQ " +
			"FROM dbTAB_EST,dbDOC_NUM03, dbCONF_BLOQ WHERE dbDOC_NUM03.C_NUM=dbTAB_EST.TAB_ID"

			sQry += " AND dbDOC_NUM03.C_NUM > 0 "
			sQry += " AND dbDOC_NUM03.CVE_DOC = dbCONF_BLOQ.CVE_DOC "
			' The table added to the DataSet is the one ExecuteDatatable returns, not the named
			' table created above.
			dtTabEstNum = SqlHelper.ExecuteDatatable(sQry, ConnectionString)
			dsTabEst.Tables.Add(dtTabEstNum)

			sQry = "SELECT DBTAB_EST.TAB_ID AS ID, DBTAB_EST.TABNOM AS TABNOM, " + _
			"DBTAB_EST.CAMPO1 AS CAMPO1, DBDOC_GRL01.DATO_GEN AS DESCRIPCION, " +
			"DBDOC_GRL01.NOMBRE AS NOMBRE, DBCONF_BLOQ.CVE_BLOQ AS CVE_BLOQ " +
			"FROM dbTAB_EST,dbDOC_GRL01, dbCONF_BLOQ WHERE dbDOC_GRL01.C_DATO=dbTAB_EST.TAB_ID"

			sQry += " AND dbDOC_GRL01.C_DATO > 0 "
			sQry += " AND dbDOC_GRL01.CVE_DOC = dbCONF_BLOQ.CVE_DOC "
			dtTabEstDat = SqlHelper.ExecuteDatatable(sQry, ConnectionString)
			dsTabEst.Tables.Add(dtTabEstDat)

			sQry = "SELECT DBTAB_EST.TAB_ID AS ID, DBTAB_EST.TABNOM AS TABNOM, " + _
			"DBTAB_EST.CAMPO1 AS CAMPO1, DBDOC_CVE02.CLAVE AS DESCRIPCION, " +
			"DBDOC_CVE02.NOMBRE AS NOMBRE, DBCONF_BLOQ.CVE_BLOQ AS CVE_BLOQ " +
			"FROM dbTAB_EST,dbDOC_CVE02, dbCONF_BLOQ WHERE dbDOC_CVE02.C_CLAVE=dbTAB_EST.TAB_ID"

			sQry += " AND dbDOC_CVE02.C_CLAVE > 0 "
			sQry += " AND dbDOC_CVE02.CVE_DOC = dbCONF_BLOQ.CVE_DOC "
			dtTabEstCve = SqlHelper.ExecuteDatatable(sQry, ConnectionString)
			dsTabEst.Tables.Add(dtTabEstCve)

			Return dsTabEst
		Catch ex As Exception
			Throw ex
		End Try
	End Function

End Class




''' <summary>
''' Takes its connection string from the global configuration when it is present and not empty;
''' otherwise ConnectionString stays Nothing.
''' </summary>
Public Class CLS_INTEGRATOR
	Public Property ConnectionString As String

	Public Sub New()
		If [GLOBAL].CONFIG IsNot Nothing AndAlso _
				(Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString)) Then
			ConnectionString = [GLOBAL].CONFIG.SystemConnectionString.ToString
		End If
	End Sub

	''' <summary>
	''' Recupera un registro de la tabla encabezado que cumpla con el filtro y devuelve el NUM_DOC
	''' </summary>
	Public Function GetDocumentId(BookName As String, Filter As String) As Integer
		' A book without a header table throws. Any error is rethrown with a "GetDocumentId:"
		' prefix.
		Try
			Dim lDAO As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
			Dim tableName As String = lDAO.GetHeaderTableName(BookName)
			If String.IsNullOrWhiteSpace(tableName) Then
				Throw New Exception(String.Format("No se encontró la tabla encabezado del book: {0}", BookName))
			End If

			If Not String.IsNullOrWhiteSpace(Filter) Then
				Dim query As New StringBuilder
				' Filter is inserted as raw SQL after NUM_DOC>0 AND. TOP 1 without ORDER BY
				' returns any one matching NUM_DOC.
				query.AppendFormat("SELECT TOP 1 NUM_DOC FROM {0} WHERE NUM_DOC>0 AND {1}",
								   tableName, Filter)
				Dim response As Object = SqlHelper.ExecuteScalar(query.ToString, ConnectionString)
				' With a blank filter, no match or a NULL value the function falls through and
				' returns 0, the Integer default.
				If response IsNot Nothing AndAlso Not IsDBNull(response) Then
					Return response
				End If
			End If
		Catch ex As Exception
			Throw New Exception(String.Format("GetDocumentId: {0}", ex.Message))
		End Try
	End Function

	Public Sub SaveRelationalFieldValue(BookName As String, dt As DataTable)
		Try
			' A Nothing or empty table, or a book without a header table, returns without touching
			' the database.
			If dt Is Nothing OrElse Not dt.Rows.Count > 0 Then
				Return
			End If

			Dim lDAO As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
			Dim tableName As String = lDAO.GetHeaderTableName(BookName)
			If String.IsNullOrWhiteSpace(tableName) Then
				Return
			End If

			Dim query As New StringBuilder,
				queryUpd As New StringBuilder,
				queryWhere As New StringBuilder
			query.AppendFormat("UPDATE {0} ", tableName)
			queryUpd.AppendLine("SET ")
			queryWhere.AppendLine("WHERE NUM_DOC > 0 AND ")

			Dim first As Boolean = True
			' Each row supplies FieldName, OldValue and NewValue. New values go into SET and old
			' values into WHERE, so only rows still holding every old value are changed.
			For Each row As DataRow In dt.Rows

				If Not first Then
					queryUpd.Append(", ")
					queryWhere.Append(" AND ")
				End If
				queryUpd.AppendFormat("{0} = '{1}'",
									  row("FieldName").ToString.Trim,
									  Replace(row("NewValue").ToString.Trim, "'", "''"))
				' Example: rows (CLIENTE, old A, new B) and (ZONA, old N, new S) give "UPDATE T
				' SET CLIENTE = 'B', ZONA = 'S' WHERE NUM_DOC > 0 AND CLIENTE = 'A' AND ZONA =
				' 'N'". The line breaks from AppendLine are omitted.
				queryWhere.AppendFormat("{0} = '{1}'",
									  row("FieldName").ToString.Trim,
									  Replace(row("OldValue").ToString.Trim, "'", "''"))

				first = False
			Next

			query.AppendFormat("{0} {1}", queryUpd.ToString, queryWhere.ToString)

			' All fields change in a single statement. Any error is rethrown with a
			' "SaveRelationalFieldValue:" prefix.
			SqlHelper.ExecuteNonQuery(query.ToString, ConnectionString)
		Catch ex As Exception
			Throw New Exception(String.Format("SaveRelationalFieldValue: {0}", ex.Message))
		End Try
	End Sub
End Class
End Namespace
