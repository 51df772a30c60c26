' Collects, across several books, the documents still waiting for an accounting entry in a given
' process month. The constructor copies the global system connection string when one is set.
' GetComprobantesXContabilizar resolves each BookId to its header table through CLS_MAESTRA, joins
' one SELECT per book with UNION, and runs the combined text in a single call.
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.DataLayer.Facturak
    Public Class CLS_OperacionDAL
        Public Property ConnectionString As String

        Public Sub New()
            If LORVAVEX.EVRERA.[GLOBAL].CONFIG IsNot Nothing Then
                If Not String.IsNullOrEmpty(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString) Then
                    ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString
                End If
            End If
        End Sub

        Public Function GetComprobantesXContabilizar(BookIds As ArrayList, AnioProceso As Integer, MesProceso As Integer) As DataTable
            Dim dtb As DataTable = Nothing
            Dim strCmd As String = ""

            ' Each element of BookIds is converted to Integer here, so an element that cannot be
            ' converted throws before any query runs.
            For Each BookId As Integer In BookIds
                Dim dalmaster As New eBook.DataLayer.CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim strTable As String = dalmaster.GetHeaderTableName(BookId)
                ' A row qualifies if it is generated with num_doc > 0 and has no cxcFolioPoliza,
                ' or if it is cancelled, has no cxcFolioPolizaCanc, and its CancelledOn falls in
                ' AnioProceso/MesProceso. Two books A and B give "Select ... FROM A WHERE ...
                ' UNION Select ... FROM B WHERE ...", and UNION drops duplicate rows.
                strCmd = strCmd & IIf(String.IsNullOrEmpty(strCmd), "", " UNION ") & "Select CVE_BLOQ as BookId, NUM_DOC,RFC,RazonSocial,NombreComercial,InvoiceDate,FolioSerie,FolioNumber,TOT_Importe, IVACalculado,TotalaPagar, Descuento, numIVA, ISHimporte, IsGenerated, IsCancelled, CancelledOn,cxcFolioPoliza,cxcFolioPolizaCanc, MetodoDePago, Observaciones10,Propina,UUID,CveCtaContable FROM " & strTable &
                " WHERE (num_doc > 0 and isGenerated = 1 AND (cxcFolioPoliza=''  or cxcFolioPoliza is NULL)) OR " &
                      "(isCancelled = 1 AND (cxcFolioPolizaCanc=''  or cxcFolioPolizaCanc is NULL) AND (year(CancelledOn) = " & AnioProceso & " AND MONTH(CancelledOn) = " & MesProceso & "))"
            Next

            ' An empty BookIds leaves strCmd empty, so the result is a new DataTable with no
            ' columns and no query is sent.
            If String.IsNullOrEmpty(strCmd) Then Return New DataTable()
            dtb = SqlHelper.ExecuteDatatable(strCmd, ConnectionString)
            Return dtb
        End Function
    End Class
End Namespace
