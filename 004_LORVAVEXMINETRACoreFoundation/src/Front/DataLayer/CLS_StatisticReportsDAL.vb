' Builds one hotel's monthly statistics report as a DataTable. It reads the general front
' configuration for three book ids and resolves each to a header table name. It then counts the
' rows of the hotel's code table whose cvetab is at or below StatCode1, and uses that count to
' choose which numbered cveestda column to report on. An optional StatCode2 picks a second column
' in the same way. The chosen columns feed the select, the join and the group by of one aggregate
' query over the plaza table for CloseDate's month. That query returns totals for CloseDate
' alongside whole-month totals.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.EVRERA.GLOBAL

Namespace Front.DataLayer
Public Class CLS_StatisticReportsDAL

    ''' <summary>
    ''' Only StatCode1 is required. When it is null or empty, when the configuration is missing,
    ''' when a header name is empty or when the first count is zero, the method throws; StatCode2
    ''' only adds a Clave2 column.
    ''' </summary>
    Public Shared Function GetStatisticReport(ByVal CloseDate As Date, _
                                                 ByVal HotelId As Integer, _
                                                 ByVal StatCode1 As String, _
                                                 ByVal StatCode2 As String) As DataTable
        Try
            If Not String.IsNullOrEmpty(StatCode1) Then
                Dim GeneralConfig As EntityObjects.CLS_GeneralConfigInfo = CLS_GeneralConfigDAL.GetEntityObject()
                ' An Id of zero or less is taken to mean no general configuration has been saved
                ' yet.
                If GeneralConfig.Id > 0 Then
                    Dim TSHotelsTable = GeneralConfig.TabConfBookId
                    Dim RHU_EMPLPLATable = GeneralConfig.FR240010BookId
                    Dim RHU_ESPLACTable = GeneralConfig.Tab_EstBookId

                    Dim TSHotelsHeaderTable = eBOOK.DataLayer.Functions.GetHeaderTableName(TSHotelsTable)
                    Dim RHUEmplPlazaHeaderTable = eBOOK.DataLayer.Functions.GetHeaderTableName(RHU_EMPLPLATable)
                    Dim RHUEsplACTHeaderTable = eBOOK.DataLayer.Functions.GetHeaderTableName(RHU_ESPLACTable)

                    ' The query below names all three tables directly, so every book must resolve
                    ' to a header table before any SQL is built.
                    If Not String.IsNullOrEmpty(TSHotelsHeaderTable) AndAlso _
                    Not String.IsNullOrEmpty(RHUEmplPlazaHeaderTable) AndAlso _
                    Not String.IsNullOrEmpty(RHUEsplACTHeaderTable) Then

                        Dim EstCode As Object = Nothing
                        ' Starting at 0 rather than Nothing means an empty StatCode2 later fails
                        ' the positive-count test, so no second column is added.
                        Dim EstCode2 As Object = 0

                        ' Counting the codes up to and including StatCode1 gives its ordinal
                        ' position. For example, codes 'A', 'B' and 'C' with StatCode1 'B' count
                        ' 2, which selects cveestda2. Single quotes are doubled so the value stays
                        ' inside the string literal.
                        Dim Query = String.Format("select count([cvetab]) from {0} " + _
                                                    "where [cvetab] <= '{1}' and hotelid = {2}", TSHotelsHeaderTable, StatCode1.Replace("'", "''"), HotelId)
                        EstCode = SQLDisconectedSchema.ExecuteScalar(Query, CONFIG.SystemConnectionString)

                        If Not String.IsNullOrEmpty(StatCode2) Then
                            Query = String.Format("select count([cvetab]) from {0} " + _
                                                                 "where [cvetab] <= '{1}' and hotelid = {2}", TSHotelsHeaderTable, StatCode2.Replace("'", "''"), HotelId)
                            EstCode2 = SQLDisconectedSchema.ExecuteScalar(Query, CONFIG.SystemConnectionString)
                        End If

                        ' A count of zero means the hotel has no code at or below StatCode1, and
                        ' this is reported as an unknown statistic code.
                        If Not EstCode Is Nothing AndAlso IsNumeric(EstCode) AndAlso CInt(EstCode) > 0 Then
                            Dim cveEstField = String.Format("cveestda{0}", EstCode)
                            Dim cveEstField2 = ""
                            ' Unlike the first code, a zero or non-numeric second count does not
                            ' fail; it just leaves out the second column.
                            If Not EstCode2 Is Nothing AndAlso IsNumeric(EstCode2) AndAlso CInt(EstCode2) > 0 Then
                                cveEstField2 = String.Format("cveestda{0}", EstCode2)
                            End If

                            ' This qualified column is used in two places: as the Clave text in
                            ' the select and as the key in the join condition.
                            Dim RHUEmplplazaClave = String.Format("{0}.{1} ", RHUEmplPlazaHeaderTable, cveEstField)
                            Dim RHUEmplplazaClave2 = ""

                            Dim RHUEmplplazaClaveDesc As New System.Text.StringBuilder(String.Format("{0} as Clave", RHUEmplplazaClave))
                            ' The group by holds the first column and, when present, the second,
                            ' so it matches the non-aggregated Clave and Clave2 columns.
                            Dim RHUEmplplazaGroupBy As New System.Text.StringBuilder(String.Format("{0}.{1} ", RHUEmplPlazaHeaderTable, cveEstField))

                            If Not String.IsNullOrEmpty(cveEstField2) Then
                                RHUEmplplazaClave2 = String.Format("{0}.{1} ", RHUEmplPlazaHeaderTable, cveEstField2)
                                RHUEmplplazaClaveDesc.Append(String.Format(", {0} as Clave2", RHUEmplplazaClave2))
                                RHUEmplplazaGroupBy.Append(String.Format(", {0}.{1}", RHUEmplPlazaHeaderTable, cveEstField2))
                            End If

                            Dim SQL_Select = New System.Text.StringBuilder()
                            SQL_Select.AppendLine(String.Format("SELECT {0}.Grupal, ", RHUEsplACTHeaderTable))
                            SQL_Select.AppendLine(String.Format("{0} + ' ' + {1}.[Desc] as Clave, ", RHUEmplplazaClave, RHUEsplACTHeaderTable))
                            If Not String.IsNullOrEmpty(RHUEmplplazaClave2) Then
                                SQL_Select.AppendLine(String.Format("{0} as Clave2, ", RHUEmplplazaClave2))
                            End If
                            ' Dateadd and datediff strip the time from fecha, so only rows dated
                            ' CloseDate add their value and every other day adds 0.
                            SQL_Select.AppendLine(String.Format("sum(case when dateadd(dd, datediff(dd, 0, {0}.fecha), 0) = '{1}' then isnull({0}.NoPerdia, 0) else 0 end) as NoPerdia, ", RHUEmplPlazaHeaderTable, Format(CloseDate, "MM/dd/yyyy")))
                            SQL_Select.AppendLine(String.Format("sum(case when dateadd(dd, datediff(dd, 0, {0}.fecha), 0) = '{1}' then isnull({0}.CtosDia, 0) else 0 end) as CtosDia, ", RHUEmplPlazaHeaderTable, Format(CloseDate, "MM/dd/yyyy")))
                            ' This day column takes the largest value for CloseDate instead of the
                            ' total.
                            SQL_Select.AppendLine(String.Format("max(case when dateadd(dd, datediff(dd, 0, {0}.fecha), 0) = '{1}' then isnull({0}.CtosProDia, 0) else 0 end) as CtosProDia, ", RHUEmplPlazaHeaderTable, Format(CloseDate, "MM/dd/yyyy")))
                            SQL_Select.AppendLine(String.Format("sum(case when dateadd(dd, datediff(dd, 0, {0}.fecha), 0) = '{1}' then isnull({0}.EntraDia, 0) else 0 end) as EntraDia, ", RHUEmplPlazaHeaderTable, Format(CloseDate, "MM/dd/yyyy")))
                            SQL_Select.AppendLine(String.Format("sum(case when dateadd(dd, datediff(dd, 0, {0}.fecha), 0) = '{1}' then isnull({0}.TarifaDia, 0) else 0 end) as TarifaDia, ", RHUEmplPlazaHeaderTable, Format(CloseDate, "MM/dd/yyyy")))
                            ' The month columns add up every row the where clause keeps. For
                            ' CloseDate 15 March they cover 1–31 March, while the Dia columns
                            ' cover 15 March only.
                            SQL_Select.AppendLine(String.Format("sum({0}.NoPerdia) as NoPerMes, ", RHUEmplPlazaHeaderTable))
                            SQL_Select.AppendLine(String.Format("sum({0}.Ctosdia) as CtosMes, ", RHUEmplPlazaHeaderTable))
                            SQL_Select.AppendLine(String.Format("sum({0}.CtosProdia) as CtosProMes, ", RHUEmplPlazaHeaderTable))
                            SQL_Select.AppendLine(String.Format("sum({0}.Entradia) as EntraMes, ", RHUEmplPlazaHeaderTable))
                            SQL_Select.AppendLine(String.Format("sum({0}.Tarifadia) as TarifaMes ", RHUEmplPlazaHeaderTable))
                            SQL_Select.AppendLine(String.Format("from {0} ", RHUEmplPlazaHeaderTable))
                            SQL_Select.AppendLine(String.Format("left outer join {0} ", RHUEsplACTHeaderTable))
                            ' The plaza column is matched against typtab concatenated with clave
                            ' from the activities table for the same hotel. Because the join is a
                            ' left join, plaza rows without a match are kept.
                            SQL_Select.AppendLine(String.Format("on ({0}.typtab + {0}.clave = {1} and {0}.hotelid = {2})", RHUEsplACTHeaderTable, RHUEmplplazaClave, HotelId))
                            ' Rows are limited to the calendar month and year of CloseDate, and
                            ' the date is passed as MM/dd/yyyy text.
                            SQL_Select.AppendLine(String.Format("where month({0}.fecha) = month('{1}') and year({0}.fecha) = year('{1}') ", RHUEmplPlazaHeaderTable, Format(CloseDate, "MM/dd/yyyy")))
                            SQL_Select.AppendLine(String.Format("and {0}.hotelid = {1} ", RHUEmplPlazaHeaderTable, HotelId))
                            SQL_Select.AppendLine(String.Format("group by {0}.Grupal, {0}.[Desc], {1} ", RHUEsplACTHeaderTable, RHUEmplplazaGroupBy.ToString(), RHUEmplPlazaHeaderTable))

                            Return SQLDisconectedSchema.ExecuteDatatable(SQL_Select.ToString(), CONFIG.SystemConnectionString)
                        Else
                            Throw New Exception("No fue posible encontrar la clave estadística especificada.")
                        End If
                    Else
                        Throw New Exception("No ha completado la configuración de books en la configuración general de variables del front.")
                    End If
                Else
                    Throw New Exception("Primero debe completar la configuración general de variables del front.")
                End If
            Else
                Throw New Exception("Debe especificar la clave estadística para genera el reporte.")
            End If
        Catch ex As Exception
            ' Every failure, including the validation errors thrown above, is rethrown as a plain
            ' Exception with the method name in front. Only the message is carried over.
            Dim msg = String.Format("CLS_StatisticReports.GetStatisticReport: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

End Class
End Namespace
