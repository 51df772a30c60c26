' Keeps the CRM general configuration in the "CRM_GeneralConfig" book as a single effective
' record: the row with the highest positive num_doc. GetEntityObject loads that row and maps it
' through its DataRow overload. Insert and Update write the next client code and the front
' replication flag, and the flag is stored as 1 or 0. Errors are logged to the console and
' rethrown as plain Exceptions with a prefixed message.
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums

Namespace CRM.DataLayer
	Public Class CLS_GeneralConfigDAL

#Region " CAMPOS "

		Public Const BookName As String = "CRM_GeneralConfig"

#End Region

#Region " MÉTODOS "

		Public Shared Function GetEntityObject() As CLS_GeneralConfigInfo
			Try
				Dim TableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
				If Not String.IsNullOrEmpty(TableName) Then
					' If several rows exist, the newest-numbered one wins. For example, with rows
					' 3 and 7, row 7 is used. Rows with num_doc 0 or less are never read.
					Dim sqlScript As String = String.Format("select top 1 * from {0} where num_doc > 0 order by num_doc desc", TableName)
					Dim DtConfig As DataTable = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sqlScript, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
					If DtConfig IsNot Nothing AndAlso DtConfig.Rows.Count > 0 Then
						Return GetEntityObject(DtConfig.Rows(0))
					Else
						' With no rows, a new default instance is returned instead of Nothing, so
						' callers can read properties without a null check.
						Return New CLS_GeneralConfigInfo
					End If
				Else
					Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
				End If
			Catch ex As Exception
				Dim msgerror As String = String.Format("CLS_GeneralConfig_DAO.GetEntityObject: {0}", ex.Message)
				Console.WriteLine(msgerror)
				Throw New Exception(msgerror)
			End Try
		End Function

		Public Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_GeneralConfigInfo
			Try
				If Row IsNot Nothing Then
					Dim gci As New CLS_GeneralConfigInfo
					With gci
						' A null num_doc leaves Id at its constructor value.
						If Not IsDBNull(Row("num_doc")) Then .Id = CType(Row("num_doc"), Integer)
						' A null ClientNextCode becomes an empty string through DBNull.ToString.
						.ClientNextCode = Row("ClientNextCode").ToString.Trim
						' The flag is set only when the column is non-null and equals 1. A value
						' of 0, 2 or null leaves the constructor default in place.
						If Not IsDBNull(Row("FrontReplication")) AndAlso Row("FrontReplication") = 1 Then .AllowFrontReplication = True
					End With
					Return gci
				Else
					Throw New Exception("No recibí el parámetro para inicializar el objeto Client")
				End If
			Catch ex As Exception
				Dim msgerror As String = String.Format("Data.CheckDAO.GetEntityObject: {0}", ex.Message)
				Console.WriteLine(msgerror)
				Throw New Exception(msgerror)
			End Try
		End Function

		Public Shared Function Insert(ByVal GeneralCfg As CLS_GeneralConfigInfo) As Integer
			Try
				If GeneralCfg IsNot Nothing Then
					With GeneralCfg
						Dim Fields As New List(Of CLS_FieldValues)
						Fields.Add(New CLS_FieldValues("ClientNextCode", .ClientNextCode, FieldType.Texto))
						' Converts the Boolean to 1 or 0, which matches the "= 1" test used when
						' reading, so the flag round-trips.
						Fields.Add(New CLS_FieldValues("FrontReplication", IIf(.AllowFrontReplication, 1, 0), FieldType.Numero))
						Return eBOOK.DataLayer.Functions.InsertinBook(BookName, Fields, Nothing)
					End With
				Else
					Throw New Exception("No recibí el parámetro de configuración general.")
				End If
			Catch ex As Exception
				Dim msgerror As String = String.Format("CLS_GeneralConfig_DAO.Insert: {0}", ex.Message)
				Console.WriteLine(msgerror)
				Throw New Exception(msgerror)
			End Try
		End Function

		Public Shared Function Update(ByVal GeneralCfg As CLS_GeneralConfigInfo) As Integer
			Try
				If GeneralCfg IsNot Nothing Then
					With GeneralCfg
						Dim Fields As New List(Of CLS_FieldValues)
						Fields.Add(New CLS_FieldValues("num_doc", .Id, FieldType.Numero))
						Fields.Add(New CLS_FieldValues("ClientNextCode", .ClientNextCode, FieldType.Texto))
						Fields.Add(New CLS_FieldValues("FrontReplication", IIf(.AllowFrontReplication, 1, 0), FieldType.Numero))
						' Id is sent both as a field and as the key argument that chooses the row
						' to update.
						Return eBOOK.DataLayer.Functions.UpdateinBook(BookName, Fields, Nothing, .Id)
					End With
				Else
					Throw New Exception("No recibí el parámetro de configuración general.")
				End If
			Catch ex As Exception
				Dim msgerror As String = String.Format("CLS_GeneralConfig_DAO.Update: {0}", ex.Message)
				Console.WriteLine(msgerror)
				Throw New Exception(msgerror)
			End Try
		End Function


#End Region

	End Class

End Namespace
