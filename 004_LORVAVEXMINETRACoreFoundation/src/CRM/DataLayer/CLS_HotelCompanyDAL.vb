' Returns, for one hotel, its companies with status 'A', joined to their establishment records and
' labelled by origin and by national or foreign type. Both table names come from book ids held in
' the general configuration of the Front data layer. The query is assembled as SQL text and
' returned as a DataTable. Errors are logged to the console and rethrown with the method prefix.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Front.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Front.DataLayer
Imports LORVAVEX.EVRERA.GLOBAL
Namespace CRM.DataLayer
	Public Class CLS_HotelCompanyDAL

		''' <param name="HotelId">Identificador del Hotel</param>         
		Public Shared Function GetLocalHotelCompanies(ByVal HotelId As Integer) As DataTable
			Dim dtCompanies As DataTable = Nothing
			Try
				' A zero or negative HotelId is rejected before any database access.
				If HotelId > 0 Then
					' This configuration supplies the book ids used to resolve both tables. Both
					' names must resolve, or the method throws.
					Dim Cfg As CLS_GeneralConfigInfo = Front.DataLayer.CLS_GeneralConfigDAL.GetEntityObject()
					Dim Tab_Est As String = eBOOK.DataLayer.Functions.GetHeaderTableName(Cfg.Tab_EstBookId)
					Dim Tabcia73 As String = eBOOK.DataLayer.Functions.GetHeaderTableName(Cfg.Tabcia73BookId)
					If Not String.IsNullOrEmpty(Tab_Est) AndAlso Not String.IsNullOrEmpty(Tabcia73) Then
						Dim strSql As New System.Text.StringBuilder
						strSql.Append(String.Format("select tabcia.{0}, tabcia.FHAMOV73, tabcia.{1}, tabest.{2}", "CVECIA73", "RFC___73", "[DESC]"))
						strSql.Append(String.Format(",tabcia.{0}, tabcia.{1}, tabcia.{2}", "DIRECC73", "COLONI73", "CIUDAD73"))
						strSql.Append(String.Format(",tabcia.{0}, tabcia.{1}, tabcia.{2}", "ESTADO73", "PAIS__73", "CODPOS73"))
						' ORIGEN is LOCAL when ORIEXT is 1, otherwise CORPORATIVA. TIPO is
						' Extranjera when ORIEMP is 2 or 4, otherwise Nacional.
						strSql.Append(String.Format(",tabcia.{0}, case when tabest.{1} = 1 then 'LOCAL' else 'CORPORATIVA' end as ORIGEN, " & _
																						 "case when tabest.{2} = 2 or tabest.{2} = 4 then 'Extranjera' else 'Nacional' end as TIPO " _
																						 , "TELEFO73", "ORIEXT", "ORIEMP"))
						strSql.Append(String.Format("from {0} tabcia ", Tabcia73))
						strSql.Append(String.Format("left outer join {0} tabest on tabcia.{2} = tabest.{1} ", Tab_Est, "CLAVE", "CVECIA73"))
						' Keeps rows with oriext 1 and oriemp above 2, or oriext 0 and oriemp 2 or
						' less. For example, (1, 4) passes as LOCAL and Extranjera, while (1, 1)
						' is dropped. These tabest conditions also drop companies that have no
						' matching tabest row, despite the outer join.
						strSql.Append(String.Format("where ((tabest.oriext = 1 and tabest.oriemp > 2) or (tabest.oriext = 0 and tabest.oriemp <= 2)) and " & _
																				"tabcia.{1} = 'A' and tabest.hotelid = {0} and tabcia.hotelid = {0} and " & _
																				"tabest.num_doc > 0 and tabcia.num_doc > 0 ", HotelId, "STATUS73"))
						' Rows are ordered by FHAMOV73.
						strSql.Append("order by tabcia.FHAMOV73")
						dtCompanies = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(strSql.ToString, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
					Else
						Throw New Exception(String.Format("No pude encontrar el nombre de la tabla del book {0}", "Tab_est"))
					End If
				Else
					Throw New Exception("Debe espeficiar el hotel.")
				End If
			Catch ex As Exception
				Dim msgerror As String = String.Format("CLS_HotelCompanyDAL.GetLocalHotelCompanies: {0}", ex.Message)
				Console.WriteLine(msgerror)
				Throw New Exception(msgerror)
			End Try
			Return dtCompanies
		End Function
	End Class
End Namespace
