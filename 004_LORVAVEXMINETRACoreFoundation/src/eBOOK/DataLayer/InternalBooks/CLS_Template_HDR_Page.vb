' Maps pages of the "TemplatePages_Sist" book between rows in its header table and
' CLS_TemplateHeaderPageInfo objects, and reads, inserts, updates and searches them. Both read
' paths build a SELECT on the header table named by GetHeaderTableName and pass each row through
' the row-level GetEntityObject, so column-to-property mapping lives in one place. Writes go
' through InsertinBook and UpdateinBook as lists of field/value/type triples. Every method catches
' any exception, writes a message prefixed with its own label to the console and throws a new
' Exception carrying that text.
Imports System.Text
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports SQLEnums = LORVAVEX.EVRERA.DataAccess.SqlHelper
Imports Sql = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema

Namespace eBook.DataLayer.InternalBooks
	Public Class CLS_Template_HDR_Page

#Region "Book Properties"
		''' <summary>
		''' Book key shared by every method, both to look up the header table and to tell
		''' InsertinBook and UpdateinBook which book to write.
		''' </summary>
		Public Const BookName As String = "TemplatePages_Sist"

#End Region


#Region "Page Functions"

		''' <summary>
		''' Crea una instancia de la clase de la capa de Negocios para ser manejada
		''' </summary>
		''' <param name="PageId">Código Id</param>
		''' <returns>Entity Object de retorno</returns>
		''' <remarks></remarks>
		Public Shared Function GetEntityObject(PageId As Integer) As EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo

			Dim sQuery As String

			Try
				' The table name is resolved on every call, so a book without a header table fails
				' here before any query runs.
				Dim tableName = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
				If Not String.IsNullOrEmpty(tableName) Then

					' PageId goes into the SQL as a number, so it matches num_doc exactly.
					sQuery = $"select * from {tableName} where num_doc = {PageId}"
					Dim PageDT As DataTable = Sql.ExecuteDatatable(sQuery, Config.SystemConnectionString)
					' When no row matches, neither return is reached, so the function ends and
					' returns Nothing instead of throwing.
					If PageDT IsNot Nothing AndAlso PageDT.Rows.Count > 0 Then
						' Only the first row is used, and the row overload does the mapping, so a
						' mapping failure arrives here already prefixed. Example:
						' "CLS_TEMPLATE_HDR_PAGE.GetEntityObject:
						' CLS_TEMPLATE_HDR_PAGE.GetPageConfig: ...".
						Return GetEntityObject(PageDT.Rows(0))
					End If

				Else
					Throw New Exception($"No pude contrar la tabla de encabezado del book {tableName}")
				End If
			Catch ex As Exception
				Dim sError As String = $"CLS_TEMPLATE_HDR_PAGE.GetEntityObject: {ex.Message}"
				Console.WriteLine(sError)
				Throw New Exception(sError)
			End Try
		End Function

		''' <summary>
		''' Devuelve las propiedades de la clase a utilizar en las capas de negocios o de presentación:
		''' </summary>
		''' <param name="Row">Fila tomada de la tabla en el Book retorna el entity object a utilizar</param>
		''' <returns></returns>
		Public Shared Function GetEntityObject(Row As System.Data.DataRow) As EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo
			Try
				Dim PageObject As EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo

				If Row IsNot Nothing Then

					PageObject = New EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo
					With PageObject
						' num_doc is converted without a DBNull check, so every row must carry it.
						.Id = CInt(Row.Item("num_doc"))
						' A null TemplateId or PageOrder leaves the property at whatever value a
						' new object holds.
						If Not IsDBNull(Row.Item("TemplateId")) Then _
							.TemplateId = CInt(Row.Item("TemplateId"))
						' Null text columns become empty strings through ToString, and surrounding
						' spaces are trimmed.
						.Name = Row.Item("PageName").ToString.Trim()
						.Description = Row.Item("PageDescription").ToString.Trim()
						If Not IsDBNull(Row.Item("PageOrder")) Then _
							.Order = CInt(Row.Item("PageOrder"))
					End With

					Return PageObject
				Else
					Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
				End If


			Catch ex As Exception
				Dim sError As String = $"CLS_TEMPLATE_HDR_PAGE.GetPageConfig: {ex.Message}"
				Console.WriteLine(sError)
				Throw New Exception(sError)
			End Try
		End Function


		''' <summary>
		''' Crea un nuevo documento en la tabla de la Template
		''' </summary>
		''' <param name="Page">Objeto a ingresar</param>
		''' <returns>num_doc del objeto ingresado</returns>
		Public Shared Function Insert(ByVal Page As EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo) As Integer
			Try
				If Page IsNot Nothing Then


					' num_doc is not sent, so the page id comes back from InsertinBook.
					Dim fields = New List(Of Common.DataLayer.CLS_FieldValues)

					With Page
						fields.Add(New Common.DataLayer.CLS_FieldValues("PageDescription", .Description, eBOOK.DataLayer.ModEnums.FieldType.Texto))
						fields.Add(New Common.DataLayer.CLS_FieldValues("PageName", .Name, eBOOK.DataLayer.ModEnums.FieldType.Texto))
						' Order and TemplateId are always written, even when unset, as the text of
						' their current numeric value.
						fields.Add(New Common.DataLayer.CLS_FieldValues("PageOrder", CStr(.Order), eBOOK.DataLayer.ModEnums.FieldType.Numero))
						fields.Add(New Common.DataLayer.CLS_FieldValues("TemplateId", CStr(.TemplateId), eBOOK.DataLayer.ModEnums.FieldType.Numero))
					End With

					Return eBOOK.DataLayer.Functions.InsertinBook(BookName, fields, Nothing)
				Else
					Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
				End If


			Catch ex As Exception
				Dim sError As String = $"CLS_Template_HDR_Page.Insert: {ex.Message}"
				Console.WriteLine(sError)
				Throw New Exception(sError)
			End Try
		End Function

		''' <summary>
		''' Actualiza las propiedades de la página
		''' </summary>
		''' <param name="Page">Objeto por actualizar</param>
		''' <returns>retorna el num_doc del objeto actualizado</returns>
		Public Shared Function Update(ByVal Page As EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo) As Integer
			Try
				If Page IsNot Nothing Then

					Dim fields As New List(Of Common.DataLayer.CLS_FieldValues)
					With Page
						' num_doc is sent among the fields, and the id is also passed separately
						' to UpdateinBook as a Long.
						fields.Add(New Common.DataLayer.CLS_FieldValues("num_doc", CStr(.Id), eBOOK.DataLayer.ModEnums.FieldType.Numero))
						fields.Add(New Common.DataLayer.CLS_FieldValues("PageDescription", .Description, eBOOK.DataLayer.ModEnums.FieldType.Texto))
						fields.Add(New Common.DataLayer.CLS_FieldValues("PageName", .Name, eBOOK.DataLayer.ModEnums.FieldType.Texto))
						fields.Add(New Common.DataLayer.CLS_FieldValues("PageOrder", CStr(.Order), eBOOK.DataLayer.ModEnums.FieldType.Numero))
						fields.Add(New Common.DataLayer.CLS_FieldValues("TemplateId", CStr(.TemplateId), eBOOK.DataLayer.ModEnums.FieldType.Numero))

						' Math.Abs means an Id of -12 updates document 12.
						Return eBOOK.DataLayer.Functions.UpdateinBook(BookName, fields, Nothing, CLng(Math.Abs(.Id)))
					End With
				Else
					Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
				End If


			Catch ex As Exception
				Dim sError As String = $"CLS_Template_HDR_Page.Insert: {ex.Message}"
				Console.WriteLine(sError)
				Throw New Exception(sError)
			End Try
		End Function


		''' <summary>
		''' Busca en la Template, de acuerdo al objeto que se ingrese por parámetro
		''' </summary>
		''' <param name="Page">Objeto a buscar</param>
		''' <returns>Lista de páginas encontradas</returns>
		Public Shared Function FindBy(Page As EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo) As List(Of EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo)
			Try
				If Page IsNot Nothing Then

					Dim sTableName = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
					If Not String.IsNullOrEmpty(sTableName) Then

						' A freshly built object supplies the default for each property. A
						' property joins the filter only when the argument differs from that
						' default, so an unset property never narrows the search.
						Dim VoidObject = New EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo
						' The always-true base clause lets each filter start with " and " without
						' checking whether it is the first.
						Dim sQueryWhere As New StringBuilder("(num_doc > 0) ")
						With Page
							' Text fields are compared trimmed and upper-cased to decide whether
							' to filter, but the filter itself uses the untrimmed value with exact
							' equality.
							If .Description.Trim.ToUpper <> VoidObject.Description.Trim.ToUpper Then
								sQueryWhere.Append($" and PageDescription = '{ModFunciones.sqlEscape(.Description)}'")
							End If
							If .Id <> VoidObject.Id Then
								sQueryWhere.Append($" and num_doc = {ModFunciones.sqlEscape(CStr(.Id))}")
							End If
							If .Name.Trim.ToUpper <> VoidObject.Name.Trim.ToUpper Then
								sQueryWhere.Append($" and PageName = '{ModFunciones.sqlEscape(.Name)}'")
							End If
							If .Order <> VoidObject.Order Then
								sQueryWhere.Append($" and PageOrder = {ModFunciones.sqlEscape(CStr(.Order))}")
							End If
							If .TemplateId <> VoidObject.TemplateId Then
								sQueryWhere.Append($" and TemplateId = {ModFunciones.sqlEscape(CStr(.TemplateId))}")
							End If
						End With

						' Example: if only Name "Cover" and TemplateId 7 differ from the defaults,
						' the WHERE becomes "(num_doc > 0) and PageName = 'Cover' and TemplateId =
						' 7", sorted by PageOrder.
						Dim sQuery = $"select * from {sTableName} where {sQueryWhere.ToString} order by PageOrder"
						Dim PageDT As DataTable = SQLEnums.ExecuteDatatable(sQuery, Config.SystemConnectionString)
						' An empty result, or a missing header table, falls through and returns
						' Nothing rather than an empty list.
						If PageDT IsNot Nothing AndAlso PageDT.Rows.Count > 0 Then
							Dim ResultList = New List(Of EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo)

							For Each dr As DataRow In PageDT.Rows
								' Each row is mapped by the row overload, so one bad row aborts
								' the whole search with a doubly prefixed error.
								ResultList.Add(GetEntityObject(dr))
							Next
							Return ResultList
						End If
					End If
				Else
					Throw New Exception("No recibí los parámetros completos para ejecutar esta función.")
				End If

			Catch ex As Exception
				Dim sError As String = $"CLS_Template_HDR_Page.FindBy: {ex.Message}"
				Console.WriteLine(sError)
				Throw New Exception(sError)
			End Try
		End Function

#End Region

	End Class
End Namespace
