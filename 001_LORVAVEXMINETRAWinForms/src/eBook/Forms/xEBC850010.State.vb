Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
Partial Public Class xEBC850010

#Region "State"
    ' The fields behind the form's properties (the sources had the properties without them).
    Private m_ClientId As Integer
    Private m_dtCoreBusiness As DataTable
    Private m_dtCountry As DataTable
    Private m_dtState As DataTable
    Private m_dtExecutives As DataTable
    Private m_dtMarketSegment As DataTable
    Private m_dtStatus As DataTable
    Private m_AdditionalBooks As List(Of CLS_IntegradorPestanasInfo)
    Private m_idConfigIntegrador As Integer

    ''' <summary>The notes window of the record; kept while open so the header control can refer to it.</summary>
    Private frmNotes As xEBN180021

    ''' <summary>True while the focused contact row was added by Add and not accepted yet (Cancel removes it).</summary>
    Private bContactNewRow As Boolean
#End Region

End Class
End Namespace
