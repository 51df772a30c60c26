' Reads and writes signature batch records: a header table of batches and a detail table of the
' documents in each batch, resolved by book name when the class is built. GetEntityObject(Id)
' reads one header row, then its detail rows, into a CLS_FirmaPorLoteInfo whose Detalle list holds
' them. Insert and update flatten the same object into header and detail field lists and hand them
' to the shared book routines. Deletion never removes rows: it negates NUM_DOC, and the listing
' queries keep only rows with NUM_DOC > 0.
Imports Oracle.ManagedDataAccess.Client
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks

Public Class CLS_FirmasPorLoteDAL

#Region "Atributos"
    Public Const BookName As String = "iFirmasPorLote"
    ''' <summary>
    ''' Header and detail table names used in every query; they stay empty unless the constructor
    ''' finds a system connection string.
    ''' </summary>
    Dim HeaderTableName As String = ""
    Dim DetailTableName As String = ""
    Dim m_connectionstring As String
    Public Property ConnectionString() As String

        Get
            Return m_connectionstring
        End Get
        Set(ByVal value As String)
            m_connectionstring = value
        End Set
    End Property
#End Region


    ''' <summary>
    ''' Only when the global configuration exists and has a non-empty system connection string does
    ''' this set the connection string and look up both table names through CLS_MAESTRA. Otherwise
    ''' the names stay empty and every query is built with an empty table name.
    ''' </summary>
    Public Sub New()
        If [GLOBAL].CONFIG IsNot Nothing Then
            If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                m_connectionstring = [GLOBAL].CONFIG.SystemConnectionString
                Dim Maestra As New CLS_MAESTRA
                HeaderTableName = Maestra.GetHeaderTableName(BookName)
                DetailTableName = Maestra.GetDetailTableName(BookName)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Reads the current folio from dbconf_bloq for the block whose description contains the header
    ''' table name.
    ''' </summary>
    Public Function GetNextFolio() As Integer
        Try

            Dim NextFolio As Integer = 0
            Dim dtFirmasPorlote As New DataTable
            ' LIKE '%name%' matches any description containing the name, so more than one row can
            ' come back.
            Dim Qry As String = String.Format("Select FOL_ACT From dbconf_bloq Where des_bloq like '%{0}%'", HeaderTableName)

            dtFirmasPorlote = SqlHelper.ExecuteDatatable(Qry, ConnectionString)


            If dtFirmasPorlote IsNot Nothing Then
                If dtFirmasPorlote.Rows.Count > 0 Then
                    ' Takes the last row as returned; the query has no ORDER BY, so "last" follows
                    ' the database's row order.
                    Dim Rw As DataRow = dtFirmasPorlote.Rows(dtFirmasPorlote.Rows.Count - 1)
                    Return Rw("FOL_ACT")

                Else
                    ' When the query yields no table, execution falls through and the
                    ' function returns 0, the Integer default.
                    Return 0

                End If
            End If
        Catch ex As Exception
            ' Bare Throw rethrows the original exception with its stack trace intact.
            Throw
        End Try
    End Function


    ''' <summary>
    ''' Obtiene un objeto de acceso a datos de firma por lote a partir de un registro de tabla
    ''' </summary>
    ''' <param name="Row">Registro de tabla de firma por lote</param>
    Public Function GetEntityObject(Row As DataRow) As CLS_FirmaPorLoteInfo
        ' Each column named below must exist in the row; only the null check is done here.
        If Row Is Nothing Then
            Throw New Exception("No recibí los datos para llenar el objeto entidad.")
        End If

        Dim Oobj As New CLS_FirmaPorLoteInfo
        With Oobj
            ' A column is copied only when it is not DBNull, so null columns leave the entity's
            ' default values. Detalle is not filled from a single row.
            If Not IsDBNull(Row("NUM_DOC")) Then .Id = Row("NUM_DOC")
            If Not IsDBNull(Row("ClaveLote")) Then .ClaveLote = Row("ClaveLote")
            If Not IsDBNull(Row("DescripcionLote")) Then .DescripcionLote = Row("DescripcionLote")
            If Not IsDBNull(Row("FechaFirmado")) Then .FechaFirmado = Row("FechaFirmado")
            If Not IsDBNull(Row("FolioLote")) Then .FolioLote = Row("FolioLote")
            If Not IsDBNull(Row("CicloFirmaId")) Then .CicloFirmaId = Row("CicloFirmaId")
            If Not IsDBNull(Row("Paso")) Then .Paso = Row("Paso")
        End With

        Return Oobj
    End Function

#Region "Metodos de acceso a datos"

    ''' <summary>
    ''' Obtiene una Tablas de objetos de acceso a datos a partir de la clave de libro
    ''' </summary> 
    Public Function GetEntityObject() As DataTable
        ' NUM_DOC > 0 excludes batches soft-deleted by Delete, which stores the negated number (15
        ' becomes -15).
        Dim Qry As String = String.Format("Select * from {0} where num_doc > 0", HeaderTableName)
        Return SqlHelper.ExecuteDatatable(Qry, ConnectionString)
    End Function

    ''' <summary>
    ''' Obtiene un objeto de acceso a datos de Firmas por Lote a partir del Id de la FirmaPorLote
    ''' </summary>
    ''' <param name="Id">Id unico de la FirmasPorLote</param>
    Public Function GetEntityObject(Id As Integer) As CLS_FirmaPorLoteInfo
        Try
            ' Header lookup has no NUM_DOC > 0 filter, but a deleted batch has a negative number,
            ' so a positive Id does not reach it.
            Dim Qry As String = String.Format("Select * From {0} Where Num_Doc = {1}", HeaderTableName, Id)
            Dim Dt As DataTable = SqlHelper.ExecuteDatatable(Qry, ConnectionString)
            Dim oReturn As New CLS_FirmaPorLoteInfo

            If Dt IsNot Nothing Then
                If Dt.Rows.Count > 0 Then
                    With oReturn
                        ' IIf evaluates both branches; a DBNull column keeps the property's
                        ' current value. Only the first row is read.
                        .Id = IIf(IsDBNull(Dt.Rows(0)("NUM_DOC")), .Id, Dt.Rows(0)("NUM_DOC"))
                        .ClaveLote = IIf(IsDBNull(Dt.Rows(0)("ClaveLote")), .ClaveLote, Dt.Rows(0)("ClaveLote"))
                        .DescripcionLote = IIf(IsDBNull(Dt.Rows(0)("DescripcionLote")), .DescripcionLote, Dt.Rows(0)("DescripcionLote"))
                        .FechaFirmado = IIf(IsDBNull(Dt.Rows(0)("FechaFirmado")), .FechaFirmado, Dt.Rows(0)("FechaFirmado"))
                        .FolioLote = IIf(IsDBNull(Dt.Rows(0)("FolioLote")), .FolioLote, Dt.Rows(0)("FolioLote"))
                        .CicloFirmaId = IIf(IsDBNull(Dt.Rows(0)("CicloFirmaId")), .CicloFirmaId, Dt.Rows(0)("CicloFirmaId"))
                        .Paso = IIf(IsDBNull(Dt.Rows(0)("Paso")), .Paso, Dt.Rows(0)("Paso"))
                    End With
                End If
            End If

            ' The detail query runs even when no header row was found; in that case the object
            ' returned holds only default header values.
            Qry = String.Format("Select * From {0} Where Num_Doc={1} And Num_Doc>0", DetailTableName, Id)
            Dt = SqlHelper.ExecuteDatatable(Qry, ConnectionString)

            Dim FirmaPorLoteDet As New List(Of CLS_FirmasPorLoteDETInfo)
            Dim FirmaPorLoteDetObj As CLS_FirmasPorLoteDETInfo

            If Dt IsNot Nothing Then
                If Dt.Rows.Count > 0 Then
                    For Each dr As DataRow In Dt.Rows
                        FirmaPorLoteDetObj = New CLS_FirmasPorLoteDETInfo
                        ' Null detail columns become 0 or False instead of leaving the defaults
                        ' unset.
                        FirmaPorLoteDetObj.IdLote = If(IsDBNull(dr("IdLote")), 0, dr("IdLote"))
                        FirmaPorLoteDetObj.IdDocumento = If(IsDBNull(dr("IdDocumento")), 0, dr("IdDocumento"))
                        FirmaPorLoteDetObj.Devuelto = If(IsDBNull(dr("Devuelto")), False, dr("Devuelto"))

                        oReturn.Detalle.Add(FirmaPorLoteDetObj)
                    Next
                End If
            End If

            Return oReturn

        Catch ex As Exception
            ' Writes the prefixed message to the console, then throws a new exception that carries
            ' only that text.
            Dim sMensaje As String = "CLS_FirmaPorLoteDAL.GetEntityObject: " & ex.Message
            Console.WriteLine(sMensaje)
            Throw New Exception(sMensaje)
        End Try

    End Function


    ''' <summary>
    ''' Inserta una Firma por Lote en la base de datos
    ''' </summary>
    ''' <param name="FirmasPorLote">Objeto de la Firmas por Lote que se va a guardar</param>
    Public Function Insert(ByVal FirmasPorLote As CLS_FirmaPorLoteInfo) As Integer
        ' Only Insert checks for Nothing; update proceeds without this guard.
        If FirmasPorLote Is Nothing Then
            Throw New Exception("No recibí el parametro FirmasPorlote.")
        End If

        Dim FirmasPorLoteObject As New List(Of CLS_FieldValues)

        With FirmasPorLote
            ' Id is not among the header fields; the header number is left to InsertinBook, whose
            ' result is returned.
            FirmasPorLoteObject.Add(New CLS_FieldValues("ClaveLote", .ClaveLote, FieldType.Texto))
            FirmasPorLoteObject.Add(New CLS_FieldValues("DescripcionLote", .DescripcionLote, FieldType.Texto))
            FirmasPorLoteObject.Add(New CLS_FieldValues("FechaFirmado", .FechaFirmado, FieldType.Fecha))
            FirmasPorLoteObject.Add(New CLS_FieldValues("FolioLote", .FolioLote, FieldType.Numero))
            FirmasPorLoteObject.Add(New CLS_FieldValues("CicloFirmaId", .CicloFirmaId, FieldType.Numero))
            FirmasPorLoteObject.Add(New CLS_FieldValues("Paso", .Paso, FieldType.Numero))
        End With

        ' One inner list per detail item, in Detalle order; an empty Detalle yields an empty list.
        Dim FieldsDetail As New List(Of List(Of CLS_FieldValues)) 'Detalle del libro

        For Each obj As CLS_FirmasPorLoteDETInfo In FirmasPorLote.Detalle
            Dim rows As New List(Of CLS_FieldValues)
            With obj
                rows.Add(New CLS_FieldValues("IdLote", .IdLote, FieldType.Numero))
                rows.Add(New CLS_FieldValues("IdDocumento", .IdDocumento, FieldType.Numero))
                rows.Add(New CLS_FieldValues("Devuelto", .Devuelto, FieldType.SiNo))
            End With
            FieldsDetail.Add(rows)
        Next

        Return InsertinBook(BookName, FirmasPorLoteObject, FieldsDetail, ConnectionString)
    End Function

    ''' <summary>
    ''' Actualiza los datos de una Firma por Lote
    ''' </summary>
    ''' <param name="FirmasPorLote">Objeto sobre el cual se actualizaran los datos, incluyendo el Id del objeto</param>
    Public Function update(ByVal FirmasPorLote As CLS_FirmaPorLoteInfo) As Integer

        ' A Nothing argument fails at the first member access inside this With block.
        Dim FirmasPorLoteObject As New List(Of CLS_FieldValues)
        With FirmasPorLote
            FirmasPorLoteObject.Add(New CLS_FieldValues("ClaveLote", .ClaveLote, FieldType.Texto))
            FirmasPorLoteObject.Add(New CLS_FieldValues("DescripcionLote", .DescripcionLote, FieldType.Texto))
            FirmasPorLoteObject.Add(New CLS_FieldValues("FechaFirmado", .FechaFirmado, FieldType.Fecha))
            FirmasPorLoteObject.Add(New CLS_FieldValues("FolioLote", .FolioLote, FieldType.Numero))
            FirmasPorLoteObject.Add(New CLS_FieldValues("CicloFirmaId", .CicloFirmaId, FieldType.Numero))
            FirmasPorLoteObject.Add(New CLS_FieldValues("Paso", .Paso, FieldType.Numero))

        End With


        Dim FieldsDetail As New List(Of List(Of CLS_FieldValues)) 'Detalle del libro

        For Each obj As CLS_FirmasPorLoteDETInfo In FirmasPorLote.Detalle
            Dim rows As New List(Of CLS_FieldValues)
            With obj
                rows.Add(New CLS_FieldValues("IdLote", .IdLote, FieldType.Numero))
                rows.Add(New CLS_FieldValues("IdDocumento", .IdDocumento, FieldType.Numero))
                rows.Add(New CLS_FieldValues("Devuelto", .Devuelto, FieldType.SiNo))
            End With
            FieldsDetail.Add(rows)
        Next

        ' Passes the batch Id so UpdateinBook can locate the existing header; the field lists
        ' mirror Insert exactly.
        Return UpdateinBook(BookName, FirmasPorLoteObject, FieldsDetail, FirmasPorLote.Id)

    End Function

    ''' <summary>
    ''' Elimina una Firma por Lote
    ''' </summary>
    ''' <param name="Id">Id unico de la Firmas por Lote</param>
    Public Function Delete(Id As Integer) As Boolean
        ' Soft delete: NUM_DOC 15 becomes -15, which the NUM_DOC > 0 filters then skip. Detail
        ' rows keep their positive NUM_DOC.
        Dim Qry As String = String.Format("Update {0} Set Num_Doc = Num_Doc * (-1) Where Num_Doc = {1}", HeaderTableName, Id)

        SqlHelper.ExecuteNonQuery(Qry, ConnectionString)
        ' True is returned whenever ExecuteNonQuery completes without throwing, even if no row
        ' matched.
        Return True
    End Function

    ''' <summary>
    ''' Función que elimina el renglón seleccionado el detalle del objeto de documentos.
    ''' </summary>
    ''' <param name="Id">Identificador del documento.</param>
    ''' <param name="CicloId">Identificador del Ciclo.</param>
    ''' <param name="Paso">Identificador del Paso.</param>
    Public Function DeleteDET(Id As Integer, CicloId As Integer, Paso As Integer) As Boolean

        ' The subquery finds the detail row for document Id inside a batch with the given cycle
        ' and step that is not yet returned (Devuelto null or 0). Negating its NUM_DOC hides it
        ' from the NUM_DOC > 0 detail query in GetEntityObject(Id). The equality comparison
        ' expects the subquery to yield a single idDet.
        Dim Qry As String = String.Format("UPDATE {1} SET NUM_DOC = NUM_DOC * (-1) WHERE idDet = (SELECT ISNULL(FLD.idDet, 0) FROM {0} FL inner join {1} FLD ON FL.NUM_DOC = FLD.NUM_DOC WHERE FLD.IdDocumento = {2} AND FL.CicloFirmaId = {3} AND FL.Paso = {4}  AND ISNULL(FLD.Devuelto, 0) = 0);", HeaderTableName, DetailTableName, Id, CicloId, Paso)

        ' True only when at least one detail row was updated.
        Return If(SqlHelper.ExecuteNonQuery(Qry, ConnectionString) > 0, True, False)

    End Function

    ''' <summary>
    ''' Función que marca a devuelto el documento actual.
    ''' </summary>
    ''' <param name="Id">Identificador del documento.</param>
    ''' <param name="CicloId">Identificador del Ciclo.</param>
    ''' <param name="Paso">Identificador del Paso.</param>
    Public Function MarcarDevueltoLoteDet(Id As Integer, CicloId As Integer, Paso As Integer) As Boolean

        ' Unlike DeleteDET, this has no Devuelto filter, so an already returned row matches again
        ' and is set to 1 once more.
        Dim Qry As String = String.Format("UPDATE {1} SET Devuelto = 1 WHERE idDet = (SELECT ISNULL(FLD.idDet, 0) FROM {0} FL inner join {1} FLD ON FL.NUM_DOC = FLD.NUM_DOC WHERE FLD.IdDocumento = {2} AND FL.CicloFirmaId = {3} AND FL.Paso = {4});", HeaderTableName, DetailTableName, Id, CicloId, Paso)

        Return If(SqlHelper.ExecuteNonQuery(Qry, ConnectionString) > 0, True, False)

    End Function

#End Region

    ''' <summary>
    ''' Lookup list of active batches: only the number and description columns, with soft-deleted
    ''' rows excluded.
    ''' </summary>
    Public Function GetSimpleHelpTable() As DataTable
        Dim Qry As String = String.Format("Select {0}, {1} From {2} Where Num_Doc > 0", "NUM_DOC", "DescripcionLote", HeaderTableName)
        Return SqlHelper.ExecuteDatatable(Qry, ConnectionString)
    End Function


End Class
End Namespace
