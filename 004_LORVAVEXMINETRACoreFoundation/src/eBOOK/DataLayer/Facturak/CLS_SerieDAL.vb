' Reads series records from the header table of the "efact_Folios" book. Both methods get the
' physical table name from CLS_MAESTRA, using the connection string that the constructor copies
' from global config when it is set. GetSeriesBookIds returns the BookIds of active series.
' GetSeriesPAG returns Series and BookId for the active series whose OperationType is the NUM_DOC
' of the 'PAGOS' row in the eFact_OperType header table.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer

Namespace eBook.DataLayer.Facturak
    Public Class CLS_SerieDAL
        ''' <summary>
        ''' The book name passed to GetHeaderTableName by both methods.
        ''' </summary>
        Private BookName As String = "efact_Folios"
        Public Property ConnectionString As String

        Public Sub New()
            If LORVAVEX.EVRERA.[GLOBAL].CONFIG IsNot Nothing Then
                If Not String.IsNullOrEmpty(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString) Then
                    ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString
                End If
            End If
        End Sub
        ''' <summary>
        '''     Obtiene los Id de Series ( BookIds ) de la serie
        ''' </summary>
        ''' <returns> Devuelve un ArrayList </returns>

        Public Function GetSeriesBookIds() As ArrayList
            Dim list As ArrayList = Nothing
            Dim DAL_Master As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
            Dim HeaderTableName As String = DAL_Master.GetHeaderTableName(Me.BookName)
            Dim strSQL As String = String.Format("SELECT BookId FROM {0} WHERE Active=1 AND num_doc > 0", HeaderTableName)
            Dim dr As System.Data.DataTable = Nothing

            ' The query keeps only rows with Active=1 and num_doc > 0.
            dr = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(strSQL, ConnectionString)
            Dim results As New ArrayList
            ' If the query returns Nothing or no rows, the result is an empty ArrayList, never
            ' Nothing.
            If dr IsNot Nothing Then
                If dr.Rows.Count > 0 Then
                    For Each Row As DataRow In dr.Rows
                        ' Values are added as read from the BookId column, without conversion.
                        ' This shape matches the BookIds argument of
                        ' CLS_OperacionDAL.GetComprobantesXContabilizar, which converts each
                        ' element to Integer.
                        results.Add(Row("BookId"))
                    Next
                End If
            End If
            list = results
            Return list
        End Function
        Public Function GetSeriesPAG() As DataTable
            Dim dtb As DataTable
            Dim DAL_Master As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
            Dim HeaderTableName As String = DAL_Master.GetHeaderTableName(Me.BookName)
            Dim HeaderTableNameOpe As String = DAL_Master.GetHeaderTableName("eFact_OperType")
            ' The "=" comparison needs the subquery to return at most one NUM_DOC. If no row has
            ' TypeDescription 'PAGOS', the comparison is NULL and no series is returned.
            Dim strSQL As String = String.Format("SELECT Series,BookId FROM {0} WHERE Active=1 AND num_doc > 0 AND OperationType=(select NUM_DOC from {1} where TypeDescription = 'PAGOS')", HeaderTableName, HeaderTableNameOpe)
            dtb = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(strSQL, ConnectionString)
            Return (dtb)
        End Function
    End Class
End Namespace
