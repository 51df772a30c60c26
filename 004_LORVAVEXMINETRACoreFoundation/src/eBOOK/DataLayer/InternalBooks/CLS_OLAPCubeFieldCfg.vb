' Converts between rows of the header table for the book named by BookName and
' CLS_OLAPCubeFieldsCfgInfo objects. Reads look up the table through Functions.GetHeaderTableName,
' build SQL text, run it on the system connection and turn each row into an object with the
' DataRow overload of GetEntityObject. Insert and Update instead pack the entity's properties into
' CLS_FieldValues lists and pass them, with BookName, to Functions.InsertinBook or
' Functions.UpdateinBook. Each method writes its error message to the console and then rethrows.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks
	Public Class CLS_OLAPCubeFieldCfg

		''' <summary>
		''' Key used both to look up the header table and to tell the insert and update helpers
		''' which book to write.
		''' </summary>
		Public Const BookName As String = "eOLAPCubeField_Sist"

		''' <summary>
		''' Returns Nothing when the header table name is Nothing or empty, or when no row has
		''' num_doc equal to Id. Otherwise only the first returned row is mapped.
		''' </summary>
		Public Shared Function GetEntityObject(ByVal Id As Long) As CLS_OLAPCubeFieldsCfgInfo
			Dim Obj As CLS_OLAPCubeFieldsCfgInfo = Nothing
			Try

				Dim TableName As String = Functions.GetHeaderTableName(BookName)
				If TableName Is Nothing OrElse TableName = String.Empty Then
					Return Nothing
				End If

				' Id is placed in the text as a bare number, so for a table T and Id 42 the query
				' is "select * from T where num_doc = 42;".
				Dim Sql As String = String.Format("select * from {0} where {1} = {2};", TableName, "num_doc", Id)

				Dim ResultTable As DataTable = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(Sql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
				If Not ResultTable Is Nothing AndAlso ResultTable.Rows.Count > 0 Then
					Dim row As DataRow = ResultTable.Rows(0)
					Obj = GetEntityObject(row)
				End If

				Return Obj
			Catch ex As Exception
				Console.WriteLine(String.Format("CLS_OLAPCubeFieldCfg.GetEntityObject: {0}", ex.Message))
				Throw ex
			End Try
		End Function

		''' <summary>
		''' Numeric properties are set only when their column is not DBNull, so a null column keeps
		''' the value the new object was created with. Text columns go through ToString.Trim, so a
		''' DBNull there becomes an empty string. A value outside Integer range makes CInt throw,
		''' and that exception is logged and rethrown.
		''' </summary>
		Public Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_OLAPCubeFieldsCfgInfo
			Try
				Dim Obj As New CLS_OLAPCubeFieldsCfgInfo
				If Not Row Is Nothing Then
					With Obj
						If Not IsDBNull(Row("num_doc")) Then .Id = CInt(Row("num_doc"))
						.Caption = Row("caption").ToString.Trim
						.FieldName = Row("fieldname").ToString.Trim
						If Not IsDBNull(Row("width")) Then .Width = CInt(Row("width"))
						If Not IsDBNull(Row("OLAPCubeId")) Then .OLAPCubeId = CInt(Row("OLAPCubeId"))

						.formatString = Row("formatString").ToString.Trim
						If Not IsDBNull(Row("formatType")) Then .formatType = CInt(Row("formatType"))
						If Not IsDBNull(Row("area")) Then .area = CInt(Row("area"))
					End With
				Else
					Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
				End If
				Return Obj
			Catch ex As Exception
				Console.WriteLine(String.Format("CLS_OLAPCubeFieldCfg.GetEntityObject: {0}", ex.Message))
				Throw ex
			End Try
		End Function

		''' <summary>
		''' num_doc is not sent. The result of InsertinBook is returned unchanged. Numeric
		''' properties are turned into text with CStr and tagged Numero, while text properties are
		''' tagged Texto.
		''' </summary>
		Public Shared Function Insert(ByVal FieldCfgInfo As CLS_OLAPCubeFieldsCfgInfo) As Integer
			Try
				Dim listFieldValues As New List(Of CLS_FieldValues)
				With FieldCfgInfo
					listFieldValues.Add(New CLS_FieldValues("caption", .Caption, FieldType.Texto))
					listFieldValues.Add(New CLS_FieldValues("fieldname", .FieldName, FieldType.Texto))
					listFieldValues.Add(New CLS_FieldValues("OLAPCubeId", CStr(.OLAPCubeId), FieldType.Numero))
					listFieldValues.Add(New CLS_FieldValues("width", CStr(.Width), FieldType.Numero))

					listFieldValues.Add(New CLS_FieldValues("formatString", .formatString, FieldType.Texto))
					listFieldValues.Add(New CLS_FieldValues("formatType", CStr(.formatType), FieldType.Numero))
					listFieldValues.Add(New CLS_FieldValues("area", CStr(.area), FieldType.Numero))
				End With
				Return Functions.InsertinBook(BookName, listFieldValues, Nothing)

			Catch ex As Exception
				Dim Message As String = String.Format("CLS_OLAPCubeFieldCfg.GetClientTreeProduction: {0}", ex.Message)
				Console.WriteLine(Message)
				Throw New Exception(Message)
			End Try
		End Function

		''' <summary>
		''' Sends the same columns as Insert, with num_doc added first, and passes Id again as the
		''' last argument so UpdateinBook receives the row key.
		''' </summary>
		Public Shared Function Update(ByVal FieldCfgInfo As CLS_OLAPCubeFieldsCfgInfo) As Long
			Try
				Dim listFieldValues As New List(Of CLS_FieldValues)
				With FieldCfgInfo
					listFieldValues.Add(New CLS_FieldValues("num_doc", CStr(.Id), FieldType.Numero))

					listFieldValues.Add(New CLS_FieldValues("caption", .Caption, FieldType.Texto))
					listFieldValues.Add(New CLS_FieldValues("fieldname", .FieldName, FieldType.Texto))
					listFieldValues.Add(New CLS_FieldValues("OLAPCubeId", CStr(.OLAPCubeId), FieldType.Numero))
					listFieldValues.Add(New CLS_FieldValues("width", CStr(.Width), FieldType.Numero))

					listFieldValues.Add(New CLS_FieldValues("formatString", .formatString, FieldType.Texto))
					listFieldValues.Add(New CLS_FieldValues("formatType", CStr(.formatType), FieldType.Numero))
					listFieldValues.Add(New CLS_FieldValues("area", CStr(.area), FieldType.Numero))
				End With
				Return Functions.UpdateinBook(BookName, listFieldValues, Nothing, FieldCfgInfo.Id)

			Catch ex As Exception
				Dim Message As String = String.Format("CLS_Client_DAL.GetClientTreeProduction: {0}", ex.Message)
				Console.WriteLine(Message)
				Throw New Exception(Message)
			End Try
		End Function

		''' <summary>
		''' Query by example. Caption, FieldName, Id, OLAPCubeId and Width each add an equality
		''' condition only when they differ from a newly constructed object. formatString,
		''' formatType and area never filter.
		''' </summary>
		Public Shared Function FindBy(ByVal FieldCfgInfo As CLS_OLAPCubeFieldsCfgInfo) As List(Of CLS_OLAPCubeFieldsCfgInfo)
			Try
				If FieldCfgInfo Is Nothing Then
					Throw New Exception("No recibí una instacia de campos para organigrama.")
				End If
				Dim TableName As String = Functions.GetHeaderTableName(BookName)
				If String.IsNullOrEmpty(TableName) Then
					Throw New Exception(String.Format("No pude encontrar la tabla de encabezado del book {0}", BookName))
				End If
				' Its default values are the baseline that marks a property as "not set" for
				' filtering.
				Dim empty As New CLS_OLAPCubeFieldsCfgInfo
				Dim StrSQLWhere As New System.Text.StringBuilder

				With FieldCfgInfo
					' Text properties are compared with the default after Trim and ToUpper, but
					' the value written into the SQL is the untrimmed property passed through
					' sqlEscape.
					If Not .Caption.Trim.ToUpper = empty.Caption.Trim.ToUpper Then
						' " and " is only appended when a condition already exists, so the clause
						' never starts with a connector.
						If Not StrSQLWhere.ToString.Trim = String.Empty Then
							StrSQLWhere.Append(" and ")
						End If
						StrSQLWhere.Append(String.Format("{0} = '{1}'", "caption", PROCNASA.Funciones.sqlEscape(.Caption)))
					End If
					If Not .FieldName.Trim.ToUpper = empty.FieldName.Trim.ToUpper Then
						If Not StrSQLWhere.ToString.Trim = String.Empty Then
							StrSQLWhere.Append(" and ")
						End If
						StrSQLWhere.Append(String.Format("{0} = '{1}'", "fieldname", PROCNASA.Funciones.sqlEscape(.FieldName)))
					End If
					If Not (.Id = empty.Id) Then
						If Not StrSQLWhere.ToString.Trim = String.Empty Then
							StrSQLWhere.Append(" and ")
						End If
						StrSQLWhere.Append(String.Format("{0} = {1}", "num_doc", .Id))
					End If
					If Not (.OLAPCubeId = empty.OLAPCubeId) Then
						If Not StrSQLWhere.ToString.Trim = String.Empty Then
							StrSQLWhere.Append(" and ")
						End If
						StrSQLWhere.Append(String.Format("{0} = {1}", "OLAPCubeId", .OLAPCubeId))
					End If
					If Not (.Width = empty.Width) Then
						If Not StrSQLWhere.ToString.Trim = String.Empty Then
							StrSQLWhere.Append(" and ")
						End If
						StrSQLWhere.Append(String.Format("{0} = {1}", "width", .Width))
					End If
				End With

				If Not StrSQLWhere.ToString.Trim = String.Empty Then
					StrSQLWhere.Append(" and ")
				End If
				' This condition is always appended, so the WHERE clause is never empty. If only
				' OLAPCubeId differs from its default, with value 3, the clause becomes
				' "OLAPCubeId = 3 and num_doc > 0".
				StrSQLWhere.Append(String.Format("{0} > 0", "num_doc"))

				Dim Sql As String = String.Format("select * from {0} where {1}", TableName, StrSQLWhere.ToString)

				Dim dtoResult As DataTable = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(Sql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
				If Not dtoResult Is Nothing AndAlso dtoResult.Rows.Count > 0 Then
					Dim listResult As New List(Of CLS_OLAPCubeFieldsCfgInfo)
					For Each row As DataRow In dtoResult.Rows
						listResult.Add(GetEntityObject(row))
					Next
					Return listResult
				End If
				' When no rows match, the caller gets Nothing rather than an empty list.
				Return Nothing
			Catch ex As Exception
				Dim Message As String = String.Format("CLS_OLAPCubeFieldCfg.FindBy: {0}", ex.Message)
				Console.WriteLine(Message)
				' The rethrown exception carries only the prefixed message, not the original
				' exception object.
				Throw New Exception(Message)
			End Try
		End Function

	End Class
End Namespace
