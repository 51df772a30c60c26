' Reads and writes the records of an internal book that tracks document substitutions within a
' cycle, using SQL text run through SqlHelper and the generic InsertinBook and UpdateinBook
' helpers. The constructor resolves the connection string and the physical header table name, and
' every later query depends on both. Rows whose NUM_DOC is zero or negative are treated as
' removed: each read filters on NUM_DOC > 0, and Delete negates NUM_DOC instead of removing the
' row. DataRow results are turned into CLS_CicloDocSustitutoInfo objects by the row overload of
' GetEntityObject, which the Id-based lookups reuse.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks
Public Class CLS_CicloDocSustitutoDAL

    ''' <summary>
    ''' Shared by the constructor and the BookId-based queries to map a book to its physical table
    ''' name.
    ''' </summary>
    Private MaestraDal As New CLS_MAESTRA
    Public Const BookName As String = "CicloDocSustituto" 'nombre del libro interno
    ''' <summary>
    ''' A mutable field that starts as BookName and is replaced only when the constructor finds a
    ''' configured connection. Every query on this book's own table reads it.
    ''' </summary>
    Public HeaderTableName As String = BookName 'nombre de la tabla maestra

    Private m_ConnectionString As String
    Public Property ConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
        Set(ByVal Value As String)
            m_ConnectionString = Value

        End Set

    End Property


    ''' <summary>
    ''' When the global config is missing or has an empty SystemConnectionString, ConnectionString
    ''' stays Nothing and HeaderTableName keeps BookName, so the caller must set ConnectionString
    ''' before running any query.
    ''' </summary>
    Sub New()
        If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
            ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            HeaderTableName = MaestraDal.GetHeaderTableName(BookName)
        End If
    End Sub

    ''' <summary>
    ''' Returns every live row of the header table, or Nothing when none exist instead of an empty
    ''' table. Failures are logged to the console and rethrown as a new Exception that keeps only
    ''' the original message, and the other methods follow the same pattern.
    ''' </summary>
    Function GetEntityObject() As DataTable

        Try
            Dim Query As String

            'Se obtienen las columnas que pertenecen a la tabla maestra
            Query = String.Format("SELECT * FROM {0} WHERE NUM_DOC > 0", HeaderTableName)
            Dim Result As DataTable = SqlHelper.ExecuteDatatable(Query, ConnectionString)
            If Result IsNot Nothing AndAlso Result.Rows.Count > 0 Then
                Return Result
            End If

        Catch ex As Exception
            Dim mMsg As String = String.Format("CLS_CicloDocSustitutoDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(mMsg)
            Throw New Exception(mMsg)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the requests in cycle CicloId that are not yet substituted, joined to the
    ''' substituted document in book BookId. The rows are narrowed further by a stored filter
    ''' string, and the result is Nothing when no rows match.
    ''' </summary>
    Public Function GetPendientesPorSustituir(FiltroId As Integer, BookId As Integer, CicloId As Integer, Optional Fields As String = "") As DataTable
        Try
            ' Resolves two table names: the book holding the documents to be replaced, and the
            ' table that stores saved filter strings.
            Dim HeaderTable As String = MaestraDal.GetHeaderTableName(BookId)
            Dim HeaderFilters As String = MaestraDal.GetHeaderTableName("TemplateFilters_Sist")

            Dim Query As New System.Text.StringBuilder

            With Query
                .AppendLine("DECLARE @FILTRO NVARCHAR(MAX)")
                .AppendLine("DECLARE @CONSULTA NVARCHAR(MAX)")
                ' Reads the filter whose NUM_DOC equals FiltroId. A missing or blank filter leaves
                ' @FILTRO empty, and any other value is prefixed with ' AND ' so it can be
                ' appended to the WHERE clause.
                .AppendLine(String.Format("SELECT @FILTRO = ISNULL(FilterString,'') FROM {0} WHERE NUM_DOC = {1} AND NUM_DOC > 0;", HeaderFilters, FiltroId))
                .AppendLine("IF ISNULL(@FILTRO, '') <> '' BEGIN")
                .AppendLine("   SET @FILTRO = ' AND ' + @FILTRO;")
                .AppendLine("END ELSE BEGIN")
                .AppendLine("   SET @FILTRO = '';")
                .AppendLine("END")
                ' The SELECT is built as the text of an N'...' literal and run with sp_executesql,
                ' so the stored filter joins the statement on the server. The filter may refer to
                ' the CDS and BK aliases. For example, a FilterString of BK.Activo = 1 yields ...
                ' AND BK.NUM_DOC > 0 AND BK.Activo = 1;. Because the text sits inside that
                ' literal, a single quote in Fields or in a table name would end the literal
                ' early.
                .AppendLine("SET @CONSULTA = N'")
                ' Fields is appended straight after the last fixed column, so it must begin with a
                ' comma, for example ", BK.Folio".
                .AppendLine(String.Format("SELECT CDS.NUM_DOC, CDS.IdCiclo, CDS.BookId, CDS.Sustituido, CDS.InicialesSolicitante, CDS.IdDoctoSustituido, CDS.FHA_ALTA, CDS.MotivoSustitucion, CDS.OrdenPasoOrigenSustitucion, CDS.GrupoFirmanteIdSolicitud {0}", If(Not String.IsNullOrWhiteSpace(Fields), Fields, "")))
                ' Only requests whose Sustituido is exactly 0 are returned, so rows where it is
                ' NULL are left out. Both the request row and the joined document must still have
                ' a positive NUM_DOC.
                .AppendLine(String.Format("FROM {0} CDS INNER JOIN {1} BK ON CDS.IdDoctoSustituido = BK.NUM_DOC WHERE CDS.Sustituido = 0  AND CDS.IdCiclo = {2} AND CDS.NUM_DOC > 0 AND BK.NUM_DOC > 0' + @FILTRO + ';';", HeaderTableName, HeaderTable, CicloId))
                .AppendLine("EXEC sp_executesql @CONSULTA;")
            End With

            Dim Result As DataTable = SqlHelper.ExecuteDatatable(Query.ToString(), ConnectionString)
            If Result IsNot Nothing AndAlso Result.Rows.Count > 0 Then
                Return Result
            End If

        Catch ex As Exception
            Dim mMsg As String = String.Format("CLS_CicloDocSustitutoDAL.GetPendientesPorSustituir: {0}", ex.Message)
            Console.WriteLine(mMsg)
            Throw New Exception(mMsg)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the first DataRow of document Id in book BookId as Object, or Nothing when that
    ''' document is not found or has been negated.
    ''' </summary>
    Public Function GetRowDocPorSustituir(Id As Integer, BookId As Integer, Optional Fields As String = "") As Object
        Try
            Dim HeaderTable As String = MaestraDal.GetHeaderTableName(BookId)
            ' Fields uses the same leading-comma format as in GetPendientesPorSustituir, and
            ' Mid(Fields, 2, ...) drops that first character. For example, ", Folio, Fecha"
            ' becomes " Folio, Fecha". A blank Fields selects *.
            Dim Query As String = String.Format("SELECT {1} FROM {0} BK WHERE NUM_DOC = {2} AND NUM_DOC > 0;", HeaderTable, If(Not String.IsNullOrWhiteSpace(Fields), Mid(Fields, 2, Fields.Length), "*"), Id)
            Dim Result As DataTable = SqlHelper.ExecuteDatatable(Query.ToString(), ConnectionString)
            If Result IsNot Nothing AndAlso Result.Rows.Count > 0 Then
                Return Result.Rows(0)
            End If

        Catch ex As Exception
            Dim mMsg As String = String.Format("CLS_CicloDocSustitutoDAL.GetRowDocPorSustituir: {0}", ex.Message)
            Console.WriteLine(mMsg)
            Throw New Exception(mMsg)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies the row into a new entity, and the row must contain all fourteen columns it reads. A
    ''' missing column makes the indexer throw, and that error is rewrapped with this method's
    ''' prefix. Rows from GetPendientesPorSustituir carry only ten named columns, so the others
    ''' would have to come in through Fields. DataTable column lookup falls back to a
    ''' case-insensitive match, which is why "Num_Doc" finds NUM_DOC.
    ''' </summary>
    Function GetEntityObject(Row As DataRow) As CLS_CicloDocSustitutoInfo
        Try
            ' A Nothing row is rejected here, so the IsNot Nothing check below always passes.
            If Row Is Nothing Then Throw New Exception("No recibí los datos para llenar el objeto entidad.")
            Dim EntityObjectInfo As New CLS_CicloDocSustitutoInfo

            If Row IsNot Nothing Then
                With EntityObjectInfo
                    ' DBNull columns are skipped, so the matching properties keep the defaults of
                    ' a new CLS_CicloDocSustitutoInfo.
                    If Not IsDBNull(Row("Num_Doc")) Then .Id = Row("Num_Doc")
                    If Not IsDBNull(Row("BookId")) Then .BookId = Row("BookId")
                    If Not IsDBNull(Row("IdCiclo")) Then .IdCiclo = Row("IdCiclo")
                    If Not IsDBNull(Row("GrupoFirmanteIdSolicitud")) Then .GrupoFirmanteIdSolicitud = Row("GrupoFirmanteIdSolicitud")
                    If Not IsDBNull(Row("InicialesSolicitante")) Then .InicialesSolicitante = Row("InicialesSolicitante")
                    If Not IsDBNull(Row("IdDoctoSustituido")) Then .IdDoctoSustituido = Row("IdDoctoSustituido")
                    If Not IsDBNull(Row("MotivoSustitucion")) Then .MotivoSustitucion = Row("MotivoSustitucion")
                    If Not IsDBNull(Row("OrdenPasoOrigenSustitucion")) Then .OrdenPasoOrigenSustitucion = Row("OrdenPasoOrigenSustitucion")
                    If Not IsDBNull(Row("GrupoFirmanteIdSustituyo")) Then .GrupoFirmanteIdSustituyo = Row("GrupoFirmanteIdSustituyo")
                    If Not IsDBNull(Row("InicialesSustituyo")) Then .InicialesSustituyo = Row("InicialesSustituyo")
                    If Not IsDBNull(Row("IdDoctoSustituto")) Then .IdDoctoSustituto = Row("IdDoctoSustituto")
                    If Not IsDBNull(Row("FechaSustitucion")) Then .FechaSustitucion = Row("FechaSustitucion")
                    If Not IsDBNull(Row("DescartaDoctoSustituido")) Then .DescartaDoctoSustituido = Row("DescartaDoctoSustituido")
                    If Not IsDBNull(Row("Sustituido")) Then .Sustituido = Row("Sustituido")
                End With
            End If

            Return EntityObjectInfo

        Catch ex As Exception
            Dim mMsg As String = String.Format("CLS_CicloDocSustitutoDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(mMsg)
            Throw New Exception(mMsg)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns a freshly constructed, unfilled entity rather than Nothing when Id is not found or
    ''' has been negated, so callers have to inspect the returned values to tell a miss from a hit.
    ''' </summary>
    Function GetEntityObject(Id As Integer) As CLS_CicloDocSustitutoInfo
        Try
            Dim Query As String

            'Se obtienen las columnas que pertenecen a la tabla maestra
            Query = String.Format("SELECT * FROM {0} WHERE NUM_DOC = {1} AND NUM_DOC > 0", HeaderTableName, Id)
            Dim Result As DataTable = SqlHelper.ExecuteDatatable(Query, ConnectionString)
            Dim EntityObjectInfo As New CLS_CicloDocSustitutoInfo
            If Result IsNot Nothing AndAlso Result.Rows.Count > 0 Then
                EntityObjectInfo = GetEntityObject(Result.Rows(0))
            End If

            Return EntityObjectInfo

        Catch ex As Exception
            Dim mMsg As String = String.Format("CLS_CicloDocSustitutoDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(mMsg)
            Throw New Exception(mMsg)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Finds the pending substitution request for document IdDocto and treats a NULL Sustituido as
    ''' not yet substituted. With no ORDER BY, the row chosen when several match depends on the
    ''' server. A miss returns an empty entity, and errors carry the GetEntityObject prefix.
    ''' </summary>
    Public Function GetEntityObjectByIdDocto(IdDocto As Integer) As CLS_CicloDocSustitutoInfo
        Try
            Dim Query As String

            'Se obtienen las columnas que pertenecen a la tabla maestra
            Query = String.Format("SELECT * FROM {0} WHERE IDDOCTOSUSTITUIDO = {1} AND ISNULL(SUSTITUIDO, 0) = 0 AND NUM_DOC > 0", HeaderTableName, IdDocto)
            Dim Result As DataTable = SqlHelper.ExecuteDatatable(Query, ConnectionString)
            Dim EntityObjectInfo As New CLS_CicloDocSustitutoInfo
            If Result IsNot Nothing AndAlso Result.Rows.Count > 0 Then
                EntityObjectInfo = GetEntityObject(Result.Rows(0))
            End If

            Return EntityObjectInfo

        Catch ex As Exception
            Dim mMsg As String = String.Format("CLS_CicloDocSustitutoDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(mMsg)
            Throw New Exception(mMsg)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds the column and value list for a new record and hands it to InsertinBook under
    ''' BookName, returning that helper's integer result. A Nothing argument is rejected and
    ''' reported with the Insert prefix.
    ''' </summary>
    Public Function Insert(ByVal CicloDocSustitutoInfo As CLS_CicloDocSustitutoInfo) As Integer
        Try
            Dim Query As String

            If CicloDocSustitutoInfo IsNot Nothing Then

                With CicloDocSustitutoInfo
                    'Definimos las variables que contendrán la información para el libro interno
                    Dim LibrosCValueList As New List(Of CLS_FieldValues)

                    'Códigos
                    With CicloDocSustitutoInfo
                        LibrosCValueList.Add(New CLS_FieldValues("BookId", .BookId, ModEnums.FieldType.Numero))
                        LibrosCValueList.Add(New CLS_FieldValues("IdCiclo", .IdCiclo, ModEnums.FieldType.Numero))
                        LibrosCValueList.Add(New CLS_FieldValues("GrupoFirmanteIdSolicitud", .GrupoFirmanteIdSolicitud, ModEnums.FieldType.Numero))
                        LibrosCValueList.Add(New CLS_FieldValues("InicialesSolicitante", .InicialesSolicitante, ModEnums.FieldType.Texto))
                        LibrosCValueList.Add(New CLS_FieldValues("IdDoctoSustituido", .IdDoctoSustituido, ModEnums.FieldType.Numero))
                        LibrosCValueList.Add(New CLS_FieldValues("MotivoSustitucion", .MotivoSustitucion, ModEnums.FieldType.Texto))
                        LibrosCValueList.Add(New CLS_FieldValues("OrdenPasoOrigenSustitucion", .OrdenPasoOrigenSustitucion, ModEnums.FieldType.Numero))
                        ' Columns for the substituting side are sent only when they hold a value:
                        ' a positive id, or non-Nothing initials. Otherwise the inserted row gets
                        ' whatever the table supplies for them.
                        If .GrupoFirmanteIdSustituyo > 0 Then LibrosCValueList.Add(New CLS_FieldValues("GrupoFirmanteIdSustituyo", .GrupoFirmanteIdSustituyo, ModEnums.FieldType.Numero))
                        If .InicialesSustituyo IsNot Nothing Then LibrosCValueList.Add(New CLS_FieldValues("InicialesSustituyo", .InicialesSustituyo, ModEnums.FieldType.Texto))
                        If .IdDoctoSustituto > 0 Then LibrosCValueList.Add(New CLS_FieldValues("IdDoctoSustituto", .IdDoctoSustituto, ModEnums.FieldType.Numero))
                        If .FechaSustitucion <> "#1/1/0001 12:00:00 AM#" Then LibrosCValueList.Add(New CLS_FieldValues("FechaSustitucion", .FechaSustitucion, ModEnums.FieldType.Fecha))
                        LibrosCValueList.Add(New CLS_FieldValues("DescartaDoctoSustituido", .DescartaDoctoSustituido, ModEnums.FieldType.SiNo))
                        LibrosCValueList.Add(New CLS_FieldValues("Sustituido", .Sustituido, ModEnums.FieldType.SiNo))
                    End With

                    Return Functions.InsertinBook(BookName, LibrosCValueList, Nothing, ConnectionString)
                End With
            Else
                Throw New Exception("No recibí el parámetro correcto.")
            End If

        Catch ex As Exception
            Dim mMsg As String = String.Format("CLS_CicloDocSustitutoDAL.Insert: {0}", ex.Message)
            Console.WriteLine(mMsg)
            Throw New Exception(mMsg)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Unlike Insert, every column is always sent, so zero ids, Nothing initials and an unset date
    ''' are written as they stand. The record is addressed by CicloDocSustitutoInfo.Id.
    ''' </summary>
    Function Update(ByVal CicloDocSustitutoInfo As CLS_CicloDocSustitutoInfo) As Integer
        Try
            Dim Query As String

            If CicloDocSustitutoInfo IsNot Nothing Then

                With CicloDocSustitutoInfo
                    'Definimos las variables que contendrán la información para el libro interno
                    Dim LibrosCValueList As New List(Of CLS_FieldValues)

                    'Códigos
                    With CicloDocSustitutoInfo
                        LibrosCValueList.Add(New CLS_FieldValues("BookId", .BookId, ModEnums.FieldType.Numero))
                        LibrosCValueList.Add(New CLS_FieldValues("IdCiclo", .IdCiclo, ModEnums.FieldType.Numero))
                        LibrosCValueList.Add(New CLS_FieldValues("GrupoFirmanteIdSolicitud", .GrupoFirmanteIdSolicitud, ModEnums.FieldType.Numero))
                        LibrosCValueList.Add(New CLS_FieldValues("InicialesSolicitante", .InicialesSolicitante, ModEnums.FieldType.Texto))
                        LibrosCValueList.Add(New CLS_FieldValues("IdDoctoSustituido", .IdDoctoSustituido, ModEnums.FieldType.Numero))
                        LibrosCValueList.Add(New CLS_FieldValues("MotivoSustitucion", .MotivoSustitucion, ModEnums.FieldType.Texto))
                        LibrosCValueList.Add(New CLS_FieldValues("OrdenPasoOrigenSustitucion", .OrdenPasoOrigenSustitucion, ModEnums.FieldType.Numero))
                        LibrosCValueList.Add(New CLS_FieldValues("GrupoFirmanteIdSustituyo", .GrupoFirmanteIdSustituyo, ModEnums.FieldType.Numero))
                        LibrosCValueList.Add(New CLS_FieldValues("InicialesSustituyo", .InicialesSustituyo, ModEnums.FieldType.Texto))
                        LibrosCValueList.Add(New CLS_FieldValues("IdDoctoSustituto", .IdDoctoSustituto, ModEnums.FieldType.Numero))
                        LibrosCValueList.Add(New CLS_FieldValues("FechaSustitucion", .FechaSustitucion, ModEnums.FieldType.Fecha))
                        LibrosCValueList.Add(New CLS_FieldValues("DescartaDoctoSustituido", .DescartaDoctoSustituido, ModEnums.FieldType.SiNo))
                        LibrosCValueList.Add(New CLS_FieldValues("Sustituido", .Sustituido, ModEnums.FieldType.SiNo))
                    End With

                    Return Functions.UpdateinBook(BookName, LibrosCValueList, Nothing, CicloDocSustitutoInfo.Id, ConnectionString)
                End With
            Else
                Throw New Exception("No recibí el parámetro correcto.")
            End If

        Catch ex As Exception
            Dim mMsg As String = String.Format("CLS_CicloDocSustitutoDAL.Update: {0}", ex.Message)
            Console.WriteLine(mMsg)
            Throw New Exception(mMsg)
        End Try
        Return Nothing
    End Function

    Public Function Delete(ByVal Id As Integer) As Integer
        Dim Query As String
        Query = String.Format("UPDATE {0} SET NUM_DOC = NUM_DOC * -1 WHERE NUM_DOC = {1}; SELECT @@RowCount ", HeaderTableName, Id)

        Dim Result As Integer = SqlHelper.ExecuteScalar(Query, ConnectionString)
        Return Result
    End Function

    ''' <summary>
    ''' Returns Nothing when HeaderTableName is empty. Otherwise it returns the live, unsubstituted
    ''' requests with four columns renamed for display: Solicitante, Motivo, Clave and IdDocumento.
    ''' Clave holds OrdenPasoOrigenSustitucion, and rows with a NULL Sustituido are left out.
    ''' </summary>
    Public Function GetProcessHelpTable() As DataTable
        Dim HelpTable As DataTable = Nothing
        If Not String.IsNullOrEmpty(HeaderTableName) Then
            Dim Query As String

            Query = String.Format("SELECT [{0}] As [Solicitante],[{1}] As [Motivo], [{2}] As [Clave], " &
                                  "[{3}] As [IdDocumento] from {4} WHERE Sustituido = 0 AND NUM_DOC > 0", "InicialesSolicitante", "MotivoSustitucion", "OrdenPasoOrigenSustitucion", "IdDoctoSustituido", HeaderTableName)
            HelpTable = SqlHelper.ExecuteDatatable(Query, ConnectionString)
        End If

        Return HelpTable
    End Function

End Class
End Namespace
