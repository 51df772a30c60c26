' Reads and writes a signature-history book. Rows are mapped into CLS_HistorialDeFirmasInfo
' objects and looked up by id, signer group, cycle and document. Inserts and updates go through
' InsertinBook and UpdateinBook under BookName, while the hand-written queries run against the
' header table name the constructor looks up once. Delete negates num_doc instead of removing the
' row, so the list and filter queries keep only rows with num_doc > 0.
Imports System
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.CLASSES
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks
Public Class CLS_HistorialDeFirmasDAL

    ''' <summary>
    ''' Key used both to look up the header table and to tell InsertinBook/UpdateinBook which book
    ''' to write.
    ''' </summary>
    Public Const BookName As String = "iHistorialDeFirmas"

    ''' <summary>
    ''' Set only by the constructor; it stays empty when no configuration with a connection string
    ''' is available.
    ''' </summary>
    Private HeaderTableName As String = ""

    Private m_connectionstring As String
    Public Property ConnectionString() As String
        Get
            Return Me.m_connectionstring
        End Get
        Set(ByVal Value As String)
            Me.m_connectionstring = Value
        End Set
    End Property

    Public Sub New()
        ' The connection string and table name are filled only when the global configuration
        ' exists and carries a non-empty connection string; otherwise both must be supplied some
        ' other way before queries run.
        If Not [GLOBAL].CONFIG Is Nothing AndAlso _
        Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
            m_connectionstring = [GLOBAL].CONFIG.SystemConnectionString
            Dim maestra As New CLS_MAESTRA
            HeaderTableName = maestra.GetHeaderTableName(BookName)
        End If
    End Sub

#Region "GET ENTITY"
    ''' <summary>
    ''' A Nothing row yields a default object. A DBNull column leaves the matching property at its
    ''' default. Iniciales and FirmaEncriptada skip the DBNull test because ToString turns DBNull
    ''' into an empty string before Trim.
    ''' </summary>
    Public Function GetEntityObject(ByVal Row As DataRow) As CLS_HistorialDeFirmasInfo
        Dim lTmpeBookDocumentInfo As New CLS_HistorialDeFirmasInfo()
        If Not Row Is Nothing Then
            With lTmpeBookDocumentInfo
                If Not IsDBNull(Row.Item("NUM_DOC")) Then .Id = Row.Item("NUM_DOC")
                If Not IsDBNull(Row.Item("FechaVisto")) Then .FechaVisto = Row.Item("FechaVisto")
                If Not IsDBNull(Row.Item("GrupoFirmante")) Then .GrupoFirmante = Row.Item("GrupoFirmante")
                .Iniciales = Row.Item("Iniciales").ToString().Trim()
                If Not IsDBNull(Row.Item("IdDocumento")) Then .DocId = Row.Item("IdDocumento")
                If Not IsDBNull(Row.Item("IdCiclo")) Then .Ciclo = Row.Item("IdCiclo")
                .FirmaEncriptada = Row.Item("FirmaEncriptada").ToString().Trim()
                If Not IsDBNull(Row.Item("Cancelada")) Then .Cancelada = Row.Item("Cancelada")
                If Not IsDBNull(Row.Item("FechaCancelacion")) Then .FechaCancelacion = Row.Item("FechaCancelacion")
                If Not IsDBNull(Row.Item("GrupoOrden")) Then .GrupoOrden = Row.Item("GrupoOrden")
                If Not IsDBNull(Row.Item("DocumentoBookId")) Then .DocumentoBookId = Row.Item("DocumentoBookId")
                If Not IsDBNull(Row.Item("OrdenPaso")) Then .OrdenPaso = Row.Item("OrdenPaso")
                If Not IsDBNull(Row.Item("Devuelto")) Then .Devuelto = Row.Item("Devuelto")
            End With
        End If
        Return lTmpeBookDocumentInfo
    End Function
    Public Function GetEntityObject() As DataTable
        Dim mQuery As String
        ' num_doc > 0 hides rows soft-deleted by Delete.
        mQuery = String.Format("Select * from {0} where num_doc > 0", HeaderTableName)
        Return SqlHelper.ExecuteDatatable(mQuery, Me.ConnectionString)
    End Function
    ''' <summary>
    ''' Matches Num_Doc exactly, so a positive id never finds a soft-deleted row, which holds the
    ''' negated value. If no row matches, Rows(0) throws instead of returning Nothing.
    ''' </summary>
    Public Function GetEntityObject(ByVal Id As Integer) As CLS_HistorialDeFirmasInfo
        Dim mQuery As String
        Dim mDataTable As DataTable
        mQuery = String.Format("Select * from {0} where Num_Doc = {1} ", _
        HeaderTableName, Id)
        mDataTable = SqlHelper.ExecuteDatatable(mQuery, Me.ConnectionString)
        Return GetEntityObject(mDataTable.Rows(0))
    End Function
    ''' <summary>
    ''' Returns whatever InsertinBook returns. For a Nothing argument the function falls through and
    ''' returns 0, the Integer default.
    ''' </summary>
    Public Function Insert(ByVal FirmaDelDocumentoInfo As CLS_HistorialDeFirmasInfo) As Integer
        If Not FirmaDelDocumentoInfo Is Nothing Then
            With FirmaDelDocumentoInfo
                Dim mValues As List(Of CLS_FieldValues) = New List(Of CLS_FieldValues)()
                mValues.Add(New CLS_FieldValues("FechaVisto", .FechaVisto, FieldType.Fecha))
                mValues.Add(New CLS_FieldValues("GrupoFirmante", .GrupoFirmante, FieldType.Numero))
                mValues.Add(New CLS_FieldValues("Iniciales", .Iniciales, FieldType.Texto))
                mValues.Add(New CLS_FieldValues("IdDocumento", .DocId, FieldType.Numero))
                mValues.Add(New CLS_FieldValues("IdCiclo", .Ciclo, FieldType.Numero))
                mValues.Add(New CLS_FieldValues("FirmaEncriptada", .FirmaEncriptada, FieldType.Texto))
                mValues.Add(New CLS_FieldValues("Cancelada", .Cancelada, FieldType.SiNo))
                ' A Date compared with Nothing is tested against its default value. An unset
                ' cancellation date therefore leaves the column out of the statement entirely
                ' instead of writing the minimum date.
                If .FechaCancelacion <> Nothing Then mValues.Add(New CLS_FieldValues("FechaCancelacion", .FechaCancelacion, FieldType.Fecha))
                mValues.Add(New CLS_FieldValues("GrupoOrden", .GrupoOrden, FieldType.Numero))
                mValues.Add(New CLS_FieldValues("DocumentoBookId", .DocumentoBookId, FieldType.Numero))
                mValues.Add(New CLS_FieldValues("OrdenPaso", .OrdenPaso, FieldType.Numero))
                mValues.Add(New CLS_FieldValues("Devuelto", .Devuelto, FieldType.SiNo))
                Return InsertinBook(BookName, mValues, Nothing, Me.ConnectionString)
            End With
        End If
    End Function
    ''' <summary>
    ''' Sends the same fields as Insert except FirmaEncriptada, so an update never changes the
    ''' stored signature. The row is chosen by .Id. A Nothing argument returns 0.
    ''' </summary>
    Public Function Update(ByVal FirmaDelDocumentoInfo As CLS_HistorialDeFirmasInfo) As Integer
        If Not FirmaDelDocumentoInfo Is Nothing Then
            With FirmaDelDocumentoInfo
                Dim mValues As List(Of CLS_FieldValues) = New List(Of CLS_FieldValues)()
                mValues.Add(New CLS_FieldValues("FechaVisto", .FechaVisto, FieldType.Fecha))
                mValues.Add(New CLS_FieldValues("GrupoFirmante", .GrupoFirmante, FieldType.Numero))
                mValues.Add(New CLS_FieldValues("Iniciales", .Iniciales, FieldType.Texto))
                mValues.Add(New CLS_FieldValues("IdDocumento", .DocId, FieldType.Numero))
                mValues.Add(New CLS_FieldValues("IdCiclo", .Ciclo, FieldType.Numero))
                mValues.Add(New CLS_FieldValues("Cancelada", .Cancelada, FieldType.SiNo))
                If .FechaCancelacion <> Nothing Then mValues.Add(New CLS_FieldValues("FechaCancelacion", .FechaCancelacion, FieldType.Fecha))
                mValues.Add(New CLS_FieldValues("GrupoOrden", .GrupoOrden, FieldType.Numero))
                mValues.Add(New CLS_FieldValues("DocumentoBookId", .DocumentoBookId, FieldType.Numero))
                mValues.Add(New CLS_FieldValues("OrdenPaso", .OrdenPaso, FieldType.Numero))
                mValues.Add(New CLS_FieldValues("Devuelto", .Devuelto, FieldType.SiNo))
                Return UpdateinBook(BookName, mValues, Nothing, .Id, Me.ConnectionString)
            End With
        End If
    End Function
    Public Function Delete(ByVal Id As Integer) As Integer
        Dim mQuery As String
        ' For example, num_doc 42 becomes -42 and @@RowCount returns 1. A second Delete(42)
        ' matches nothing and returns 0.
        mQuery = String.Format("Update {0} set num_doc = num_doc * -1 where num_doc = {1} select @@RowCount ", _
        HeaderTableName, Id)
        Return CType(SqlHelper.ExecuteScalar(mQuery, Me.ConnectionString), Integer)
    End Function
#End Region

    Public Function GetEntityObjectByGrupo(ByVal GroupCode As Integer) As DataTable
        Dim mQuery As String
        ' Returns every live row whose signer group equals GroupCode, whatever its cycle or
        ' document.
        mQuery = String.Format("Select * from {0} where num_doc > 0 and {1} = {2}", _
        HeaderTableName, "GrupoFirmante", GroupCode)
        Return SqlHelper.ExecuteDatatable(mQuery, Me.ConnectionString)

    End Function

    'Obtiene los registros de un ciclo, docid e iniciale
    Public Function getEntityObjectByCicloDocumentoDataTable(ByVal CicloId As Integer, ByVal DocId As Integer, _
                                                    ByVal Iniciales As String, ByVal IdGrupo As Integer) As DataTable

        Dim mDataTable As DataTable = Nothing
        Try
            Dim mQuery As String

            ' Quotes in Iniciales are doubled so they stay inside the literal, e.g. O'B becomes
            ' O''B. ISNULL counts a NULL Devuelto or Cancelada as 0, so only rows that are neither
            ' returned nor cancelled match.
            mQuery = String.Format("Select * from {0} where {1} = {2} and {3} = {4} and {5} = '{6}' and num_doc > 0 " & _
                " and {7} = {8} and ISNULL(Devuelto, 0) = 0 and ISNULL(Cancelada, 0) = 0;", _
            HeaderTableName, _
            "IdCiclo", CicloId, _
            "IdDocumento", DocId, _
            "Iniciales", Replace(Iniciales, "'", "''"), "GrupoFirmante", IdGrupo)
            mDataTable = SqlHelper.ExecuteDatatable(mQuery, Me.ConnectionString)

            If Not mDataTable Is Nothing Then
                ' An empty result is turned into Nothing, so callers test for Nothing to detect
                ' "no pending signature" rather than checking the row count.
                If mDataTable.Rows.Count = 0 Then
                    mDataTable = Nothing
                End If
            End If
        Catch ex As Exception
            ' Errors are passed on to the caller, so a failed query is not taken for finding no match.
            Throw
        End Try
        Return mDataTable

    End Function

    ''' <summary>
    ''' Unlike the cycle-and-document lookup, this returns the table even when empty and includes
    ''' returned and cancelled rows.
    ''' </summary>
    Public Function getEntityObjectsbyCicloGrupo(ByVal CicloId As Integer, ByVal GrupoId As Integer) As DataTable
        Dim mDataTable As DataTable = Nothing
        Dim mQuery As String

        mQuery = String.Format("Select * from {0} where num_doc > 0 and {1} = {2} and {3} = {4}", _
        HeaderTableName, _
        "IdCiclo", CicloId, _
        "GrupoFirmante", GrupoId)

        mDataTable = SqlHelper.ExecuteDatatable(mQuery, Me.ConnectionString)
        Return mDataTable

    End Function

End Class
End Namespace
