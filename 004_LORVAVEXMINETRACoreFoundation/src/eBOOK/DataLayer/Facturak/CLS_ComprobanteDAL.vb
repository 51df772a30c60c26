' Finds electronic invoice records by UUID, and related documents by operation, in tables whose
' names are stored in configuration. The two UUID lookups first read the active dbconf_bloq
' entries whose description starts with eFact_Cfds and take each joined dbmaestra tab_enc table
' name. They then combine one select per table with union all into a single query.
' GetDocumentosRelacionTable instead resolves one header table through CLS_MAESTRA, handing it
' this instance's ConnectionString.
Imports LORVAVEX.EVRERA.DataAccess
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Namespace eBook.DataLayer.Facturak
Public Class CLS_ComprobanteDAL
    Public Property ConnectionString As String
    ''' <summary>
    ''' ConnectionString stays Nothing unless PROCNASA.GLOBAL.CONFIG supplies a non-empty
    ''' SystemConnectionString; otherwise the caller must set it before use.
    ''' </summary>
    Sub New()
        If Not PROCNASA.GLOBAL.CONFIG Is Nothing Then
            If Not String.IsNullOrEmpty(PROCNASA.GLOBAL.CONFIG.SystemConnectionString) Then
                ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the trimmed FolioNumber of the first row found, or Nothing when no table is
    ''' configured or no table holds the UUID with num_doc above 0; an empty UUID throws. Because
    ''' union all gives no row order, the query does not fix which table's folio is returned when
    ''' several match.
    ''' </summary>
    Public Function GetFolioxUUID(ByVal UUID As String) As String
        Dim lsSQL As String
        Dim lSQLBuilder As StringBuilder
        Dim ldtTableString As DataTable
        Dim ldtTable As DataTable
        Dim lsResult As String = Nothing
        Try

            If Not String.IsNullOrEmpty(UUID) Then

                lsSQL = "select b.des_bloq, m.tab_enc from dbconf_bloq b " & _
                        "left outer join dbmaestra m on (b.cve_bloq = m.cve_bloq) " & _
                        "where b.des_bloq like '" & "eFact_Cfds" & "%' and b.estatus = 'A' " & _
                        "order by b.cve_bloq desc"

                ldtTableString = SqlHelper.ExecuteDatatable(lsSQL, ConnectionString)
                lSQLBuilder = New StringBuilder()

                If Not ldtTableString Is Nothing AndAlso ldtTableString.Rows.Count > 0 Then
                    For Each r As DataRow In ldtTableString.Rows
                        ' The left outer join yields a NULL tab_enc for blocks without a dbmaestra
                        ' row; ToString makes that empty, so such blocks are skipped.
                        If Not String.IsNullOrEmpty(r("tab_enc").ToString) Then
                            ' Every select after the first is preceded by union all, so two tables
                            ' T1 and T2 give select FolioNumber from T1 ... union all select
                            ' FolioNumber from T2 .... With no usable table the builder stays
                            ' empty and no second query runs.
                            If Not String.IsNullOrEmpty(lSQLBuilder.ToString.Trim) Then
                                lSQLBuilder.AppendLine("union all ")
                            End If
                            lSQLBuilder.AppendLine(String.Format("select {0} from {1} where {2} = '{3}' and num_doc > 0", "FolioNumber", r("tab_enc").ToString.Trim, "UUID", PROCNASA.Funciones.sqlEscape(UUID)))
                        End If
                    Next
                End If

                If Not String.IsNullOrEmpty(lSQLBuilder.ToString.Trim) Then
                    ldtTable = SqlHelper.ExecuteDatatable(lSQLBuilder.ToString, ConnectionString, 600)
                    If Not ldtTable Is Nothing AndAlso ldtTable.Rows.Count > 0 Then
                        lsResult = ldtTable.Rows(0)("FolioNumber").ToString.Trim
                    End If
                End If
            Else
                Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función")
            End If
            Return lsResult
        Catch ex As Exception
            ' Any failure, including the empty-UUID check, is rethrown as a plain Exception with a
            ' fixed prefix on its message, so callers no longer see the original exception type.
            lsSQL = String.Format("CLS_ComprobanteDAO.GetComprobante: {0}", ex.Message)
            Console.WriteLine(lsSQL)
            Throw New Exception(lsSQL)
        End Try
    End Function


    ''' <summary>
    ''' Uses the same table discovery and union as GetFolioxUUID, but returns the whole first row
    ''' with FolioSeries and FolioNumber, or Nothing when nothing matches.
    ''' </summary>
    Public Function GetComprobanteByUUID(ByVal UUID As String) As DataRow
        Dim lsSQL As String
        Dim lSQLBuilder As StringBuilder
        Dim ldtTableString As DataTable
        Dim ldtTable As DataTable
        Dim lrResult As DataRow = Nothing
        Try

            If Not String.IsNullOrEmpty(UUID) Then

                lsSQL = "select b.des_bloq, m.tab_enc from dbconf_bloq b " & _
                        "left outer join dbmaestra m on (b.cve_bloq = m.cve_bloq) " & _
                        "where b.des_bloq like '" & "eFact_Cfds" & "%' and b.estatus = 'A' " & _
                        "order by b.cve_bloq desc"

                ldtTableString = SqlHelper.ExecuteDatatable(lsSQL, ConnectionString)
                lSQLBuilder = New StringBuilder()

                If Not ldtTableString Is Nothing AndAlso ldtTableString.Rows.Count > 0 Then
                    For Each r As DataRow In ldtTableString.Rows
                        If Not String.IsNullOrEmpty(r("tab_enc").ToString) Then
                            If Not String.IsNullOrEmpty(lSQLBuilder.ToString.Trim) Then
                                lSQLBuilder.AppendLine("union all ")
                            End If
                            lSQLBuilder.AppendLine(String.Format("select FolioSeries, FolioNumber from {0} where UUID = '{1}' and num_doc > 0", r("tab_enc").ToString.Trim, PROCNASA.Funciones.sqlEscape(UUID)))
                        End If
                    Next
                End If

                If Not String.IsNullOrEmpty(lSQLBuilder.ToString.Trim) Then
                    ldtTable = SqlHelper.ExecuteDatatable(lSQLBuilder.ToString, ConnectionString, 600)
                    If Not ldtTable Is Nothing AndAlso ldtTable.Rows.Count > 0 Then
                        lrResult = ldtTable.Rows(0)
                    End If
                End If
            Else
                Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función")
            End If
            Return lrResult
        Catch ex As Exception
            lsSQL = String.Format("CLS_ComprobanteDAO.GetComprobante: {0}", ex.Message)
            Console.WriteLine(lsSQL)
            Throw New Exception(lsSQL)
        End Try
    End Function


    ''' <summary>
    ''' Selects all columns of the rows in the eFact_DocumentoRelacion header table, as named by
    ''' CLS_MAESTRA, that have num_doc above 0 and match both OperationBookId and OperationId.
    ''' </summary>
    Public Function GetDocumentosRelacionTable(ByVal OperationBookId As Integer, OperationId As Integer) As DataTable

        Dim lsSQL As String

        Try
            Dim lsTableHeader As String
            Dim lMaestra As New DataLayer.CLS_MAESTRA With {.ConnectionString = ConnectionString}
            lsTableHeader = lMaestra.GetHeaderTableName("eFact_DocumentoRelacion")
            lsSQL = String.Format("select * from {0} where (num_doc>0) and OperationBookId = {1} and OperationId = {2}", lsTableHeader, OperationBookId.ToString, OperationId.ToString)
            Return SqlHelper.ExecuteDatatable(lsSQL, ConnectionString)
        Catch ex As Exception
            Throw ex
        End Try

    End Function


End Class
End Namespace
