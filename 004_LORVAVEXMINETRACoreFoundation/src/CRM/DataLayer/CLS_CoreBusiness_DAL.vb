' Reads and writes the business-line catalogue stored in the "iCRM_CoreBusiness" book, whose
' physical header table is looked up at run time from the book name. Queries are built as SQL text
' and run disconnected against the system connection string. Each returned row becomes an info
' object through the DataRow overload of GetEntityObject. Every method catches any exception,
' writes the message to the console prefixed with the method name, and rethrows a plain Exception
' carrying that message.
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer

Namespace CRM.DataLayer

	''' <summary>
	''' Acceso a datos del catálogo de giros de negocio.
	''' </summary>
	Public Class CLS_CoreBusiness_DAL


#Region " Campos y Constantes "

		''' <summary>
		''' Logical book name. Each method passes it to GetHeaderTableName to get the real table, so
		''' nothing here hard-codes a table name.
		''' </summary>
		Public Const BookName As String = "iCRM_CoreBusiness"

#End Region

#Region " Métodos "

		''' <summary>
		'''  Obtener un giro de negocio por su identificador.
		''' </summary>
		Public Shared Function GetEntityObject(ByVal Id As Integer) As CLS_CoreBusiness_Info
			Dim blnkCoreBusiness As CLS_CoreBusiness_Info = Nothing
			Try
				' An empty or missing table name means the book is not registered, and this is
				' raised as an error rather than returning Nothing.
				Dim TableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
				If Not String.IsNullOrEmpty(TableName) Then
					Dim sqlScript As String = String.Format("select * from {0} where num_doc = {1}", TableName, Id)
					Dim dtCoreBusiness As DataTable = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sqlScript, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
					' When no row matches the Id, the result stays Nothing rather than an empty
					' object. When several rows match, only the first is mapped.
					If dtCoreBusiness IsNot Nothing AndAlso dtCoreBusiness.Rows.Count > 0 Then
						blnkCoreBusiness = GetEntityObject(dtCoreBusiness.Rows(0))
					End If
				Else
					Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
				End If
			Catch ex As Exception
				' Errors from the row overload are wrapped again here, so the message ends up
				' carrying the method prefix twice.
				Dim strError As String = String.Format("CLS_CoreBusiness_DAL.GetEntityObject: {0}", ex.Message)
				Console.WriteLine(strError)
				Throw New Exception(strError)
			End Try
			Return blnkCoreBusiness
		End Function

		''' <summary>
		'''  Llenar un objeto CoreBusiness a partir de un renglón de la base de datos.
		''' </summary>
		Public Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_CoreBusiness_Info
			Try
				If Row IsNot Nothing Then
					Dim CoreBusinessInfo As New CLS_CoreBusiness_Info
					With CoreBusinessInfo
						' ToString on a DBNull gives an empty string, so a null name becomes ""
						' instead of failing.
						.CoreBusiness = Row("CoreBusiness").ToString.Trim
						' A null num_doc leaves Id at whatever value the info constructor gives
						' it.
						If Not IsDBNull(Row("num_doc")) Then .Id = CType(Row("num_doc"), Integer)
					End With
					Return CoreBusinessInfo
				Else
					Throw New Exception("No recibí el parámetro correctamente.")
				End If
			Catch ex As Exception
				Dim strError As String = String.Format("CLS_CoreBusiness_DAL.GetEntityObject: {0}", ex.Message)
				Console.WriteLine(strError)
				Throw New Exception(strError)
			End Try
		End Function

		''' <summary>
		''' Only the name column is sent, so InsertinBook is left to assign num_doc. Its integer
		''' result is returned unchanged.
		''' </summary>
		Public Shared Function Insert(ByVal nBusinessCore As CLS_CoreBusiness_Info) As Integer
			Try
				If nBusinessCore IsNot Nothing Then
					Dim Fields As New List(Of CLS_FieldValues)
					With nBusinessCore
						Fields.Add(New CLS_FieldValues("CoreBusiness", .CoreBusiness, FieldType.Texto))
					End With
					Return eBOOK.DataLayer.Functions.InsertinBook(BookName, Fields, Nothing)
				Else
					Throw New Exception("No recibí los parámetros para realizar esta operación.")
				End If
			Catch ex As Exception
				Dim msgerror As String = String.Format("CLS_CoreBusiness_DAL.Insert: {0}", ex.Message)
				Console.WriteLine(msgerror)
				Throw New Exception(msgerror)
			End Try
		End Function

		Public Shared Function Update(ByVal nBusinessCore As CLS_CoreBusiness_Info) As Integer
			Try
				If nBusinessCore IsNot Nothing Then
					Dim Fields As New List(Of CLS_FieldValues)
					With nBusinessCore
						' The Id goes both into the field list and as the key argument of
						' UpdateinBook, which selects the row to change.
						Fields.Add(New CLS_FieldValues("num_doc", .Id, FieldType.Numero))
						Fields.Add(New CLS_FieldValues("CoreBusiness", .CoreBusiness, FieldType.Texto))
					End With
					Return eBOOK.DataLayer.Functions.UpdateinBook(BookName, Fields, Nothing, nBusinessCore.Id)
				Else
					Throw New Exception("No recibí los parámetros para realizar esta operación.")
				End If
			Catch ex As Exception
				Dim msgerror As String = String.Format("CLS_CoreBusiness_DAL.Update: {0}", ex.Message)
				Console.WriteLine(msgerror)
				Throw New Exception(msgerror)
			End Try
		End Function

		''' <summary>
		'''  Buscar los giros de negocio que cumplan con los filtros del objeto recibido.
		''' </summary>
		Public Shared Function FindBy(ByVal CoreBusiness As CLS_CoreBusiness_Info) As List(Of CLS_CoreBusiness_Info)
			' Stays Nothing when no rows match or the table name is empty. In that second case the
			' method returns quietly instead of throwing like the others.
			Dim List_CoreBusiness As List(Of CLS_CoreBusiness_Info) = Nothing
			Try
				If CoreBusiness IsNot Nothing Then
					Dim TableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
					If Not String.IsNullOrEmpty(TableName) Then
						' Blank instance used as the "no filter" reference: a property becomes a
						' filter only when it differs from this default.
						Dim blnkCoreBusiness As New CLS_CoreBusiness_Info
						Dim strWhere As New Text.StringBuilder

						With CoreBusiness
							'Filters
							'CoreBusiness Type
							If .CoreBusiness.Trim.ToUpper <> blnkCoreBusiness.CoreBusiness.Trim.ToUpper Then
								' Adds " and " only when an earlier condition exists. For example,
								' a name of "Retail" with a default Id gives "CoreBusiness =
								' 'Retail' and num_doc > 0".
								If Not String.IsNullOrEmpty(strWhere.ToString.Trim) Then strWhere.Append(" and ")
								strWhere.Append(String.Format("{0} = '{1}'", "CoreBusiness", PROCNASA.Funciones.sqlEscape(.CoreBusiness)))
							End If

							If .Id <> blnkCoreBusiness.Id Then
								If Not String.IsNullOrEmpty(strWhere.ToString.Trim) Then strWhere.Append(" and ")
								strWhere.Append(String.Format("{0} = {1}", "num_doc", .Id))
							End If
						End With

						'Filtro para evitar el item con idOriginal en BD.
						If Not String.IsNullOrEmpty(strWhere.ToString) Then strWhere.Append(" and ")
						' Always appended, so the where clause is never empty. With no filters
						' set, the query returns every row with a positive num_doc.
						strWhere.Append("num_doc > 0")

						'Armamos la instruccion de consulta
						Dim sqlScript As String = String.Format("select * from {0} where {1} order by {2};", _
																										TableName, strWhere.ToString, "CoreBusiness")
						Dim dtCoreBusiness As DataTable = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sqlScript, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
						If dtCoreBusiness IsNot Nothing AndAlso dtCoreBusiness.Rows.Count > 0 Then
							Dim ListCoreBuss As New List(Of CLS_CoreBusiness_Info)
							For Each Row As DataRow In dtCoreBusiness.Rows
								' Each row goes through the DataRow overload, so one bad row makes
								' the whole search fail.
								ListCoreBuss.Add(GetEntityObject(Row))
							Next
							List_CoreBusiness = ListCoreBuss
						End If
					End If
				Else
					Throw New Exception("No recibí una referencia del objeto HotelCompanyRelationInfo")
				End If
			Catch ex As Exception
				Dim msgerror As String = String.Format("CLS_CoreBusiness_DAL.FindBy: {0}", ex.Message)
				Console.WriteLine(msgerror)
				Throw New Exception(msgerror)
			End Try
			Return List_CoreBusiness
		End Function

		''' <summary>
		'''Obtener Objetos de Ayuda simple para Context Menu.
		''' </summary>
		''' <returns>DataTable</returns>
		Public Shared Function GetSimpleHelpTable() As DataTable
			Try
				Dim TableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
				If Not String.IsNullOrEmpty(TableName) Then
					Dim sbSQL As New System.Text.StringBuilder
					' Only the id and name columns are selected, which keeps the table to the
					' two-column shape the help menu needs.
					sbSQL.Append(String.Format("select {0}, {1} ", "num_doc", "CoreBusiness"))
					sbSQL.Append(String.Format("from {0} ", TableName))
					' Applies the same num_doc > 0 rule as FindBy, sorted by name.
					sbSQL.Append(String.Format("where num_doc > 0 order by {0}", "CoreBusiness"))
					Return DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sbSQL.ToString, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
				Else
					Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
				End If
			Catch ex As Exception
				Dim msgerror As String = String.Format("CLS_CoreBusiness_DAL.GetSimpleHelpTable: {0}", ex.Message)
				Console.WriteLine(msgerror)
				Throw New Exception(msgerror)
			End Try
		End Function

#End Region

	End Class

End Namespace
