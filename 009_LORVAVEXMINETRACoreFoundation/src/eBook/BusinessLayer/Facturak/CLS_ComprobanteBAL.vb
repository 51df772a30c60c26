Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.BusinessLayer.Facturak

    ''' <summary>
    ''' Business layer of the electronic invoices (the eFact_Cfds books).
    ''' </summary>
    Public Class CLS_ComprobanteBAL

        Private ReadOnly m_ComprobanteDAL As New DataLayer.Facturak.CLS_ComprobanteDAL

        ''' <summary>
        ''' The invoices of every active eFact_Cfds book that wait to be posted to accounting, with
        ''' those cancelled in the given month whose cancellation waits to be posted
        ''' (CLS_OperacionDAL.GetComprobantesXContabilizar).
        ''' </summary>
        Public Function GetFacturasXContabilizar(ByVal AnioProceso As Integer, ByVal MesProceso As Integer) As DataTable
            Dim Books As DataTable = SqlHelper.ExecuteDatatable("select b.cve_bloq from dbconf_bloq b inner join dbmaestra m on (b.cve_bloq = m.cve_bloq) " &
                                                                "where b.des_bloq like @BOOK and b.estatus = 'A' order by b.cve_bloq desc",
                                                                New Hashtable From {{"@BOOK", "eFact_Cfds%"}}, m_ComprobanteDAL.ConnectionString, 30)
            If Books Is Nothing OrElse Books.Rows.Count = 0 Then Return Nothing
            Dim BookIds As New ArrayList
            For Each Row As DataRow In Books.Rows
                BookIds.Add(CInt(Row(0)))
            Next
            Return New DataLayer.Facturak.CLS_OperacionDAL With {.ConnectionString = m_ComprobanteDAL.ConnectionString}.GetComprobantesXContabilizar(BookIds, AnioProceso, MesProceso)
        End Function

    End Class

End Namespace
