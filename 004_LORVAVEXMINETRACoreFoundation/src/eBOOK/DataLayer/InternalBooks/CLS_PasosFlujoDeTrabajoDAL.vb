' Reads and writes the workflow step records of a signature cycle, and answers lookup questions
' that join those steps with signer users, signer groups, digitized documents and template
' filters. Each query first resolves the physical table name for a book name through
' GetHeaderTableName, then runs a SQL string through SqlHelper. A record counts as active only
' while its num_doc is positive. Delete negates num_doc, and every read filters on num_doc > 0, so
' deleted records drop out of all results. Errors are written to the console and raised again as a
' new Exception whose message starts with a class-and-method prefix.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL
Imports System.Data.SqlClient

Namespace eBOOK.DataLayer.InternalBooks
Public Class CLS_PasosFlujoDeTrabajoDAL
    ''' <summary>
    ''' Book key passed to GetHeaderTableName, InsertinBook and UpdateinBook. SubSetName derives
    ''' from it and evaluates to "SubSet-iPasosFlujoDeTrabajo".
    ''' </summary>
    Public Const BookName As String = "iPasosFlujoDeTrabajo"
    Public Const SubSetName As String = "SubSet-" & BookName

    ''' <summary>
    ''' Used by Delete and by the help, filter, user and permission queries. The single-record
    ''' readers and Insert/Update read CONFIG.SystemConnectionString directly instead, so changing
    ''' this property after construction affects only the first group.
    ''' </summary>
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
    ''' Copies the system connection string only when CONFIG exists and its value is non-empty.
    ''' Otherwise ConnectionString stays Nothing until a caller sets it.
    ''' </summary>
    Public Sub New()
        If Not CONFIG Is Nothing AndAlso Not String.IsNullOrEmpty(CONFIG.SystemConnectionString) Then
            ConnectionString = CONFIG.SystemConnectionString
        End If
    End Sub

#Region "Metodos 'elementarios'"
    ''' <summary>
    ''' Returns every active step of cycle Id, sorted by OrdenDelPaso ascending, so row 0 is the
    ''' first step in the flow.
    ''' </summary>
    Public Function GetEntityObject_dt(ByVal Id As Integer) As DataTable
        Try
            Dim _headerTable As String = GetHeaderTableName(BookName, CONFIG.SystemConnectionString)
            Dim queryString As String = String.Format("Select * from {0} where IdCiclo = {1} and num_doc > 0 order by OrdenDelPaso asc;", _headerTable, Id)
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(queryString, CONFIG.SystemConnectionString)

            ' An empty result comes back as Nothing, not as an empty table, so callers must test
            ' for Nothing before reading Rows.
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                Return dt
            Else
                Return Nothing
            End If

        Catch ex As Exception
            Dim msg As String = String.Format("CLS_PasosFlujoDeTrabajoDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Same as the overload above but across all cycles, with no ORDER BY, so the row order is
    ''' whatever the database returns.
    ''' </summary>
    Public Function GetEntityObject_dt() As DataTable
        Try
            Dim _headerTable As String = GetHeaderTableName(BookName, CONFIG.SystemConnectionString)
            Dim queryString As String = String.Format("Select * from {0} where num_doc > 0", _headerTable)
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(queryString, CONFIG.SystemConnectionString)

            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                Return dt
            Else
                Return Nothing
            End If

        Catch ex As Exception
            Dim msg As String = String.Format("CLS_PasosFlujoDeTrabajoDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Maps only the first matching row of the cycle, even when the cycle has several steps. If no
    ''' row matches, a freshly constructed entity with its default values is returned instead of
    ''' Nothing.
    ''' </summary>
    Public Function GetEntityObject(ByVal IdCiclo As Integer) As CLS_PasosFlujoDeTrabajoInfo
        Try
            Dim _headerTable As String = GetHeaderTableName(BookName, CONFIG.SystemConnectionString)
            Dim queryString As String = String.Format("Select * from {0} where IdCiclo = {1} and num_doc > 0", _headerTable, IdCiclo)
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(queryString, CONFIG.SystemConnectionString)

            Dim entity As New CLS_PasosFlujoDeTrabajoInfo
            With entity
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    ' IIf evaluates both branches. For a DBNull column it falls back to the
                    ' entity's own current value, which is the value set by New, so a null column
                    ' leaves that property at its default.
                    entity.Id = IIf(IsDBNull(dt.Rows(0)("Num_Doc")), .Id, dt.Rows(0)("Num_Doc"))
                    entity.IdCiclo = IIf(IsDBNull(dt.Rows(0)("IdCiclo")), .IdCiclo, dt.Rows(0)("IdCiclo"))
                    entity.ClavePaso = IIf(IsDBNull(dt.Rows(0)("ClavePaso")), .ClavePaso, dt.Rows(0)("ClavePaso"))
                    entity.Nombre = IIf(IsDBNull(dt.Rows(0)("Nombre")), .Nombre, dt.Rows(0)("Nombre"))
                    entity.Descripcion = IIf(IsDBNull(dt.Rows(0)("Descripcion")), .Descripcion, dt.Rows(0)("Descripcion"))
                    entity.OrdenDelPaso = IIf(IsDBNull(dt.Rows(0)("OrdenDelPaso")), .OrdenDelPaso, dt.Rows(0)("OrdenDelPaso"))
                    entity.PermiteImportarDocto = IIf(IsDBNull(dt.Rows(0)("PermiteImportarDocto")), .PermiteImportarDocto, dt.Rows(0)("PermiteImportarDocto"))
                    entity.DigitalizaParaFirmar = IIf(IsDBNull(dt.Rows(0)("DigitalizaParaFirmar")), .DigitalizaParaFirmar, dt.Rows(0)("DigitalizaParaFirmar"))
                End If
            End With

            Return entity
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_PasosFlujoDeTrabajoDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function


    ''' <summary>
    ''' Looks up one record by its num_doc. The extra num_doc &gt; 0 means a zero or negative Id
    ''' never matches. For example, a row deleted from 15 to -15 cannot be read back with Id -15.
    ''' </summary>
    Public Function GetEntityObjectByNumDoc(ByVal Id As Integer) As CLS_PasosFlujoDeTrabajoInfo
        Try
            Dim _headerTable As String = GetHeaderTableName(BookName, CONFIG.SystemConnectionString)
            Dim queryString As String = String.Format("Select * from {0} where num_doc = {1} and num_doc > 0", _headerTable, Id)
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(queryString, CONFIG.SystemConnectionString)

            Dim entity As New CLS_PasosFlujoDeTrabajoInfo
            With entity
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    entity.Id = IIf(IsDBNull(dt.Rows(0)("Num_Doc")), .Id, dt.Rows(0)("Num_Doc"))
                    entity.IdCiclo = IIf(IsDBNull(dt.Rows(0)("IdCiclo")), .IdCiclo, dt.Rows(0)("IdCiclo"))
                    entity.ClavePaso = IIf(IsDBNull(dt.Rows(0)("ClavePaso")), .ClavePaso, dt.Rows(0)("ClavePaso"))
                    entity.Nombre = IIf(IsDBNull(dt.Rows(0)("Nombre")), .Nombre, dt.Rows(0)("Nombre"))
                    entity.Descripcion = IIf(IsDBNull(dt.Rows(0)("Descripcion")), .Descripcion, dt.Rows(0)("Descripcion"))
                    entity.OrdenDelPaso = IIf(IsDBNull(dt.Rows(0)("OrdenDelPaso")), .OrdenDelPaso, dt.Rows(0)("OrdenDelPaso"))
                    entity.PermiteImportarDocto = IIf(IsDBNull(dt.Rows(0)("PermiteImportarDocto")), .PermiteImportarDocto, dt.Rows(0)("PermiteImportarDocto"))
                    entity.DigitalizaParaFirmar = IIf(IsDBNull(dt.Rows(0)("DigitalizaParaFirmar")), .DigitalizaParaFirmar, dt.Rows(0)("DigitalizaParaFirmar"))
                End If
            End With

            Return entity
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_PasosFlujoDeTrabajoDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Finds the step at position Paso within cycle IdCiclo. For example, Paso 2 and IdCiclo 7
    ''' produce "where OrdenDelPaso = 2 and IdCiclo = 7". If several active rows share that order,
    ''' only the first one returned is mapped.
    ''' </summary>
    Public Function GetEntityObjectByOrdenPaso(ByVal Paso As Integer, ByVal IdCiclo As Integer) As CLS_PasosFlujoDeTrabajoInfo
        Try
            Dim _headerTable As String = GetHeaderTableName(BookName, CONFIG.SystemConnectionString)
            Dim queryString As String = String.Format("Select * from {0} where OrdenDelPaso = {1} and IdCiclo = {2} and num_doc > 0",
                                                      _headerTable, Paso, IdCiclo)
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(queryString, CONFIG.SystemConnectionString)

            Dim entity As New CLS_PasosFlujoDeTrabajoInfo
            With entity
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    entity.Id = IIf(IsDBNull(dt.Rows(0)("Num_Doc")), .Id, dt.Rows(0)("Num_Doc"))
                    entity.IdCiclo = IIf(IsDBNull(dt.Rows(0)("IdCiclo")), .IdCiclo, dt.Rows(0)("IdCiclo"))
                    entity.ClavePaso = IIf(IsDBNull(dt.Rows(0)("ClavePaso")), .ClavePaso, dt.Rows(0)("ClavePaso"))
                    entity.Nombre = IIf(IsDBNull(dt.Rows(0)("Nombre")), .Nombre, dt.Rows(0)("Nombre"))
                    entity.Descripcion = IIf(IsDBNull(dt.Rows(0)("Descripcion")), .Descripcion, dt.Rows(0)("Descripcion"))
                    entity.OrdenDelPaso = IIf(IsDBNull(dt.Rows(0)("OrdenDelPaso")), .OrdenDelPaso, dt.Rows(0)("OrdenDelPaso"))
                    entity.PermiteImportarDocto = IIf(IsDBNull(dt.Rows(0)("PermiteImportarDocto")), .PermiteImportarDocto, dt.Rows(0)("PermiteImportarDocto"))
                    entity.DigitalizaParaFirmar = IIf(IsDBNull(dt.Rows(0)("DigitalizaParaFirmar")), .DigitalizaParaFirmar, dt.Rows(0)("DigitalizaParaFirmar"))
                End If
            End With

            Return entity
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_PasosFlujoDeTrabajoDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Maps the first active row of the whole table, without a cycle filter or ordering. Which
    ''' record that is depends on the database.
    ''' </summary>
    Public Function GetEntityObject() As CLS_PasosFlujoDeTrabajoInfo
        Try
            Dim _headerTable As String = GetHeaderTableName(BookName, CONFIG.SystemConnectionString)
            Dim queryString As String = String.Format("Select * from {0} where num_doc > 0", _headerTable)
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(queryString, CONFIG.SystemConnectionString)

            Dim entity As New CLS_PasosFlujoDeTrabajoInfo
            With entity
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    entity.Id = IIf(IsDBNull(dt.Rows(0)("Num_Doc")), .Id, dt.Rows(0)("Num_Doc"))
                    entity.IdCiclo = IIf(IsDBNull(dt.Rows(0)("IdCiclo")), .IdCiclo, dt.Rows(0)("IdCiclo"))
                    entity.ClavePaso = IIf(IsDBNull(dt.Rows(0)("ClavePaso")), .ClavePaso, dt.Rows(0)("ClavePaso"))
                    entity.Nombre = IIf(IsDBNull(dt.Rows(0)("Nombre")), .Nombre, dt.Rows(0)("Nombre"))
                    entity.Descripcion = IIf(IsDBNull(dt.Rows(0)("Descripcion")), .Descripcion, dt.Rows(0)("Descripcion"))
                    entity.OrdenDelPaso = IIf(IsDBNull(dt.Rows(0)("OrdenDelPaso")), .OrdenDelPaso, dt.Rows(0)("OrdenDelPaso"))
                    entity.PermiteImportarDocto = IIf(IsDBNull(dt.Rows(0)("PermiteImportarDocto")), .PermiteImportarDocto, dt.Rows(0)("PermiteImportarDocto"))
                    entity.DigitalizaParaFirmar = IIf(IsDBNull(dt.Rows(0)("DigitalizaParaFirmar")), .DigitalizaParaFirmar, dt.Rows(0)("DigitalizaParaFirmar"))
                End If
            End With

            Return entity
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_PasosFlujoDeTrabajoDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Maps a row that the caller already holds, for example one from GetEntityObject_dt, without
    ''' querying the database. A Nothing row yields a default entity.
    ''' </summary>
    Public Function GetEntityObject_dr(ByVal Row As DataRow) As CLS_PasosFlujoDeTrabajoInfo
        Dim entity As New CLS_PasosFlujoDeTrabajoInfo

        If Not Row Is Nothing Then
            With entity
                ' Id is assigned only when Num_Doc is present, so a null key leaves the entity's
                ' default Id.
                If Not IsDBNull(Row("Num_Doc")) Then .Id = Row("Num_Doc")
                .IdCiclo = If(Not IsDBNull(Row("IdCiclo")), Row("IdCiclo"), "")
                .ClavePaso = If(Not IsDBNull(Row("ClavePaso")), Row("ClavePaso"), "")
                .Nombre = If(Not IsDBNull(Row("Nombre")), Row("Nombre"), "")
                .Descripcion = If(Not IsDBNull(Row("Descripcion")), Row("Descripcion"), "")
                ' Null columns get fixed fallbacks here: ClavePaso, Nombre and Descripcion fall
                ' back to "", OrdenDelPaso to 1, and PermiteImportarDocto to False.
                .OrdenDelPaso = If(Not IsDBNull(Row("OrdenDelPaso")), Row("OrdenDelPaso"), 1)
                .PermiteImportarDocto = If(Not IsDBNull(Row("PermiteImportarDocto")), Row("PermiteImportarDocto"), False)
            End With
        End If

        Return entity
    End Function

    ''' <summary>
    ''' Builds a typed field list and hands it to InsertinBook. The Integer that InsertinBook
    ''' returns is passed straight back to the caller.
    ''' </summary>
    Public Function Insert(ByVal EntityObject As CLS_PasosFlujoDeTrabajoInfo) As Integer
        Try
            If Not EntityObject Is Nothing Then
                With EntityObject
                    Dim flds As New List(Of CLS_FieldValues)

                    ' The FieldType tag on each CLS_FieldValues tells the book layer how to treat
                    ' the value: Clave for keys, Texto for text, Numero for the order and SiNo for
                    ' the two yes/no flags. Update builds the identical list.
                    flds.Add(New CLS_FieldValues("IdCiclo", .IdCiclo, FieldType.Clave))
                    flds.Add(New CLS_FieldValues("ClavePaso", .ClavePaso, FieldType.Clave))
                    flds.Add(New CLS_FieldValues("Nombre", .Nombre, FieldType.Texto))
                    flds.Add(New CLS_FieldValues("Descripcion", .Descripcion, FieldType.Texto))
                    flds.Add(New CLS_FieldValues("OrdenDelPaso", .OrdenDelPaso, FieldType.Numero))
                    flds.Add(New CLS_FieldValues("PermiteImportarDocto", .PermiteImportarDocto, FieldType.SiNo))
                    flds.Add(New CLS_FieldValues("DigitalizaParaFirmar", .DigitalizaParaFirmar, FieldType.SiNo))

                    Return InsertinBook(BookName, flds, Nothing, CONFIG.SystemConnectionString)
                End With
            Else
                ' A Nothing entity raises this exception inside the Try, so the caller receives it
                ' with the "CLS_PasosFlujoDeTrabajoDAL.Insert: " prefix.
                Throw New Exception("No recibí el parámetro de PasosFlujoDeTrabajo.")
            End If
        Catch ex As Exception
            ' The new exception carries only the message, so the original exception type and stack
            ' trace do not reach the caller.
            Dim msg As String = String.Format("CLS_PasosFlujoDeTrabajoDAL.Insert: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Sends the same seven fields as Insert and uses the entity's Id as the record to change.
    ''' </summary>
    Public Function Update(ByVal EntityObject As CLS_PasosFlujoDeTrabajoInfo) As Integer
        Try
            If Not EntityObject Is Nothing Then
                With EntityObject
                    Dim flds As New List(Of CLS_FieldValues)

                    flds.Add(New CLS_FieldValues("IdCiclo", .IdCiclo, FieldType.Clave))
                    flds.Add(New CLS_FieldValues("ClavePaso", .ClavePaso, FieldType.Clave))
                    flds.Add(New CLS_FieldValues("Nombre", .Nombre, FieldType.Texto))
                    flds.Add(New CLS_FieldValues("Descripcion", .Descripcion, FieldType.Texto))
                    flds.Add(New CLS_FieldValues("OrdenDelPaso", .OrdenDelPaso, FieldType.Numero))
                    flds.Add(New CLS_FieldValues("PermiteImportarDocto", .PermiteImportarDocto, FieldType.SiNo))
                    flds.Add(New CLS_FieldValues("DigitalizaParaFirmar", .DigitalizaParaFirmar, FieldType.SiNo))

                    ' .Id must be the record's current positive num_doc for UpdateinBook to target
                    ' the intended row.
                    Return UpdateinBook(BookName, flds, Nothing, .Id, CONFIG.SystemConnectionString)
                End With
            Else
                Throw New Exception("No recibí el parámetro de PasosFlujoDeTrabajo.")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_PasosFlujoDeTrabajoDAL.Update: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Soft delete that flips num_doc to its negative instead of removing the row. For example, 15
    ''' becomes -15, and from then on every num_doc &gt; 0 filter in this class skips the row.
    ''' </summary>
    Public Function Delete(ByVal Id As Integer) As Integer
        Dim _headerTable As String = GetHeaderTableName(BookName, CONFIG.SystemConnectionString)
        ' The trailing "select @@RowCount" makes the batch return the number of rows changed: 1
        ' when the record existed, and 0 for an unknown Id. The result is returned as the method's
        ' Integer.
        Dim sqlString As String = String.Format("Update {0} set num_doc = num_doc * -1 where num_doc = {1} select @@RowCount ", _headerTable, Id)
        Return SqlHelper.ExecuteScalar(sqlString, Me.ConnectionString)
    End Function

    ''' <summary>
    ''' Returns a four-column list of active steps for one cycle, used for pick lists. Unlike the
    ''' _dt readers, it returns the table as is, so it can be empty rather than Nothing.
    ''' </summary>
    Public Function GetSimpleHelpTable(ByVal CicloId As Integer) As DataTable
        Try
            Dim _headerTable As String = GetHeaderTableName(BookName, CONFIG.SystemConnectionString)
            Dim CEI As New CLS_PasosFlujoDeTrabajoInfo

            ' The column name is passed as {1}. With CicloId 4 the filter reads "Where IdCiclo = 4
            ' And NUM_DOC > 0".
            Dim queryString As String = String.Format("Select Num_Doc, ClavePaso, Nombre, OrdenDelPaso from {0} " &
                                                      "Where {1} = {2} And NUM_DOC > 0;",
                                                     _headerTable, "IdCiclo", CicloId)
            Return SqlHelper.ExecuteDatatable(queryString, Me.m_ConnectionString)

        Catch ex As Exception
            Dim msg As String = String.Format("CLS_PasosFlujoDeTrabajoDAL.GetSimpleHelpTable: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Resolves the filters in three round trips. It reads the cycle's BookId, maps that book to a
    ''' template id through dbCONF_BLOQ.cve_doc, and then lists the active template filters of that
    ''' template.
    ''' </summary>
    Public Function GetFilterSimpleHelpTable(ByVal CicloId As Integer) As DataTable
        Try
            ' Both names pass through GetHeaderTableName, but dbCONF_BLOQ in the second query is
            ' written literally.
            Dim _headerTable As String = GetHeaderTableName("iCicloDeFirmas", CONFIG.SystemConnectionString)

            Dim _TemplateFiltersSist As String = GetHeaderTableName("TemplateFilters_Sist", CONFIG.SystemConnectionString)

            'OBTENEMOS EL IDPADRE PARA DESPUES CACHAR EL TEMPLATEID DE LA TABLA SISTEMA
            Dim BookIdCicloFirmas As Integer = SqlHelper.ExecuteScalar(
            String.Format("select BookId from {0} where num_doc = {1}",
                          _headerTable, CicloId.ToString), Me.m_ConnectionString)

            'Obtenemos el templateId con el bookId (Oficialias de partes Template Id = 3)
            Dim templateId As Integer = SqlHelper.ExecuteScalar(
            String.Format("select cve_doc from dbCONF_BLOQ where cve_bloq = {0}",
                          BookIdCicloFirmas), Me.m_ConnectionString)

            Dim CEI As New CLS_PasosFlujoDeTrabajoInfo

            ' The join condition tests only TFS.TemplateId, and the cycle is selected in WHERE.
            ' Because WHERE also requires TFS.NUM_DOC > 0, rows without a matching filter are
            ' dropped, and the LEFT OUTER JOIN behaves like an inner join.
            Dim queryString As String = String.Format("SELECT TFS.NUM_DOC, TFS.FilterString, TFS.FilterDescrip " &
                                                      "FROM {0} As [CF] " &
                                                      "LEFT OUTER JOIN {1} As [TFS] " &
                                                      "ON TFS.TemplateId = {3} " &
                                                      "WHERE CF.NUM_DOC = {2} AND TFS.NUM_DOC >0;",
                                                     _headerTable, _TemplateFiltersSist, CicloId.ToString, templateId.ToString)
            Return SqlHelper.ExecuteDatatable(queryString, Me.m_ConnectionString)

        Catch ex As Exception
            Dim msg As String = String.Format("CLS_PasosFlujoDeTrabajoDAL.GetSimpleHelpTable: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function


    ''' <summary>
    ''' Errors are logged and rethrown with the method name as a prefix. Besides the cycle, FilterId
    ''' must also match.
    ''' </summary>
    Public Function GetFilterByID(ByVal CicloId As Integer, ByRef FilterId As Integer) As DataTable

        ' Declared before the Try so the method can return it after the Try. It stays Nothing only
        ' when ExecuteDatatable itself returns Nothing.
        Dim DtFilter As DataTable = Nothing

        Try

            Dim _headerTable As String = GetHeaderTableName("iCicloDeFirmas", CONFIG.SystemConnectionString)
            Dim _TemplateFiltersSist As String = GetHeaderTableName("TemplateFilters_Sist", CONFIG.SystemConnectionString)

            'OBTENEMOS EL IDPADRE PARA DESPUES CACHAR EL TEMPLATEID DE LA TABLA SISTEMA
            Dim BookIdCicloFirmas As Integer = SqlHelper.ExecuteScalar(
            String.Format("select BookId from {0} where num_doc = {1}",
                          _headerTable, CicloId.ToString), Me.m_ConnectionString)

            'Obtenemos el templateId con el bookId (Oficialias de partes Template Id = 3)
            Dim templateId As Integer = SqlHelper.ExecuteScalar(
            String.Format("select cve_doc from dbCONF_BLOQ where cve_bloq = {0}",
                          BookIdCicloFirmas), Me.m_ConnectionString)

            ' Resolves the template the same way as GetFilterSimpleHelpTable, then narrows to the
            ' one filter whose NUM_DOC equals FilterId. FilterId is ByRef but is only read, never
            ' assigned.
            Dim queryString As String = String.Format("SELECT TFS.NUM_DOC,  TFS.FilterDescrip " &
                                                      "FROM {0} As [CF] " &
                                                      "LEFT OUTER JOIN {1} As [TFS] " &
                                                      "ON TFS.TemplateId = {4} " &
                                                      "WHERE CF.NUM_DOC = {2} AND TFS.NUM_DOC = {3} AND TFS.NUM_DOC > 0",
                                                     _headerTable, _TemplateFiltersSist, CicloId, FilterId, templateId.ToString)

            DtFilter = SqlHelper.ExecuteDatatable(queryString, Me.m_ConnectionString)

        Catch ex As Exception
            Dim msg As String = String.Format("CLS_PasosFlujoDeTrabajoDAL.GetFilterByID: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

        Return DtFilter

    End Function

    ''' <summary>
    ''' The step is found by the group's cycle and its PasoFlujoTrabajo order, not by a step key.
    ''' Like GetFilterByID, this method logs and rethrows any error.
    ''' </summary>
    Public Function GetOrdenPasoById(ByVal GrupoFirmante As CLS_GruposFirmantesInfo) As DataTable

        Dim DtOrden As DataTable = Nothing

        Try

            Dim _headerTable As String = GetHeaderTableName(BookName, CONFIG.SystemConnectionString)

            ' Placeholders {1} and {2} are column names and {3} and {4} are values. With CicloId 7
            ' and PasoFlujoTrabajo 2 the filter becomes "WHERE IdCiclo = 7 AND OrdenDelPaso = 2".
            ' A Nothing GrupoFirmante fails inside the Try and is rethrown with this method's
            ' prefix.
            Dim queryString As String = String.Format("SELECT NUM_DOC, ClavePaso, OrdenDelPaso, PermiteImportarDocto FROM {0} WHERE {1} = {3} AND {2} = {4} AND NUM_DOC > 0",
                                                      _headerTable, "IdCiclo", "OrdenDelPaso", GrupoFirmante.CicloId, GrupoFirmante.PasoFlujoTrabajo)

            DtOrden = SqlHelper.ExecuteDatatable(queryString, Me.m_ConnectionString)

        Catch ex As Exception
            Dim msg As String = String.Format("CLS_PasosFlujoDeTrabajoDAL.GetOrdenPasoById: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

        Return DtOrden

    End Function

    ''' <summary>
    ''' Finds the steps a user acts on in a cycle. It links the user by Iniciales to their signer
    ''' groups, and each group's PasoFlujoTrabajo to the step with that OrdenDelPaso. It returns the
    ''' group id, the step key and order, and the group's Nombre.
    ''' </summary>
    Public Function GetWorkFlowStep(ByVal Iniciales As String, ByVal CicloId As Integer) As DataTable
        Try
            Dim DtPasosUsuario As DataTable = Nothing
            Dim _headerTable As String = GetHeaderTableName(BookName, CONFIG.SystemConnectionString)
            Dim UsuariosFirmantesTable As String = GetHeaderTableName("iUsuariosFirmantes", CONFIG.SystemConnectionString)
            Dim GruposFirmantesTable As String = GetHeaderTableName("iGruposFirmantes", CONFIG.SystemConnectionString)

            ' {10} is used twice, so the group's CicloId and the step's IdCiclo must both equal
            ' CicloId. A Nothing Iniciales becomes "", and each quote is doubled, so AB'C is sent
            ' as 'AB''C'. All three tables must hold active rows.
            Dim queryString As String = String.Format("SELECT G.NUM_DOC AS [GrupoId], P.{0}, P.{1}, G.{12} FROM {2} U 
					                                    INNER JOIN {3} G ON U.{4}=G.NUM_DOC
					                                    INNER JOIN {5} P ON G.{6}=P.OrdenDelPaso
                                                   WHERE U.{7}='{8}' AND G.{9}={10} AND P.{11}={10} AND U.NUM_DOC > 0 AND G.NUM_DOC > 0 AND P.NUM_DOC > 0",
                                                      "ClavePaso", "OrdenDelPaso", UsuariosFirmantesTable, GruposFirmantesTable, "IdGrupo", _headerTable, "PasoFlujoTrabajo", "Iniciales", If(Iniciales, "").Replace("'", "''"), "CicloId", CicloId, "IdCiclo", "Nombre")

            DtPasosUsuario = SqlHelper.ExecuteDatatable(queryString, Me.ConnectionString)

            ' No matching rows returns Nothing, not an empty table.
            If Not DtPasosUsuario Is Nothing AndAlso DtPasosUsuario.Rows.Count > 0 Then
                Return DtPasosUsuario
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_PasosFlujoDeTrabajoDAL.GetWorkFlowStep: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Lists the signer groups of a user within one cycle, with each group's Nombre and
    ''' OrdenJerarquico.
    ''' </summary>
    Public Function GetGruposUsuario(ByVal Iniciales As String, ByVal CicloId As Integer) As DataTable
        Try
            Dim DtGruposUsuario As DataTable = Nothing

            Dim UsuariosFirmantesTable As String = GetHeaderTableName("iUsuariosFirmantes", CONFIG.SystemConnectionString)
            Dim GruposFirmantesTable As String = GetHeaderTableName("iGruposFirmantes", CONFIG.SystemConnectionString)

            ' The WHERE test on GF.CicloId discards users whose group row is missing, so only
            ' users that have a group in the cycle appear even though the join is LEFT OUTER.
            ' Iniciales is quoted the same way as in GetWorkFlowStep.
            Dim queryString As String = String.Format("SELECT UF.{0} As GrupoId, GF.{1}, GF.{2} FROM {3} AS UF
                                                     LEFT OUTER JOIN {4} AS GF ON UF.{0} = GF.NUM_DOC
                                                   WHERE UF.{5} = '{6}' AND GF.{7} = {8} AND UF.NUM_DOC > 0",
                                                      "IdGrupo", "Nombre", "OrdenJerarquico", UsuariosFirmantesTable, GruposFirmantesTable, "Iniciales", If(Iniciales, "").Replace("'", "''"), "CicloId", CicloId)

            DtGruposUsuario = SqlHelper.ExecuteDatatable(queryString, Me.ConnectionString)

            If Not DtGruposUsuario Is Nothing AndAlso DtGruposUsuario.Rows.Count > 0 Then
                Return DtGruposUsuario
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_PasosFlujoDeTrabajoDAL.GetGruposUsuario: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Tells whether the step assigned to group IdGrupo in cycle IdCiclo allows importing a
    ''' document. The group is matched to the step through PasoFlujoTrabajo = OrdenDelPaso.
    ''' </summary>
    Public Function GetDigitalizadorActive(ByVal IdCiclo As Integer, ByVal IdGrupo As Integer) As Boolean
        Try
            Dim PasosFlujoDeTrabajoTable As String = GetHeaderTableName(BookName, CONFIG.SystemConnectionString)
            Dim GruposFirmantesTable As String = GetHeaderTableName("iGruposFirmantes", CONFIG.SystemConnectionString)

            ' ISNULL turns a null flag into 0, so an unset flag reads as not allowed. IdCiclo
            ' fills both {0} slots, which ties the group and the step to the same cycle.
            Dim queryString As String = String.Format("SELECT ISNULL(PFT.PermiteImportarDocto,0) AS PermiteImportarDocto FROM {2} PFT LEFT OUTER JOIN {3} GF ON PFT.OrdenDelPaso = GF.PasoFlujoTrabajo WHERE GF.NUM_DOC > 0 And GF.CicloId = {0} AND PFT.IdCiclo = {0} AND GF.NUM_DOC = {1}  AND PFT.NUM_DOC > 0;", IdCiclo, IdGrupo, PasosFlujoDeTrabajoTable, GruposFirmantesTable)

            ' The scalar is converted to Boolean by Visual Basic rules, so 0 gives False, any
            ' non-zero value gives True, and a Nothing result gives False.
            Return SqlHelper.ExecuteScalar(queryString, Me.ConnectionString)
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_PasosFlujoDeTrabajoDAL.GetDigitalizadorActive: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Reports whether group IdGrupo has a digitized document IdDoc in cycle IdCiclo that is active
    ''' and not marked as deleted.
    ''' </summary>
    Public Function ValidateDigitGruposUsuario(ByVal IdCiclo As Integer, ByVal IdGrupo As Integer, ByVal IdDoc As Integer) As Boolean
        Try
            ' IF EXISTS always yields one row, 1 when found and 0 otherwise, so the Boolean result
            ' is never taken from an empty result set. A null FileDeleted counts as not deleted.
            ' These table names are written literally and are not resolved through
            ' GetHeaderTableName.
            Dim query As String = String.Format("IF EXISTS(SELECT ISNULL(PasoFlujoTrabajo, 0) FROM iGruposFirmantes GF " &
                                                "INNER JOIN iDigitalizador_Doctos DD ON GF.NUM_DOC = DD.GrupoFirmanteId WHERE DocId = {0} AND GrupoFirmanteId = {1} AND ISNULL(DD.FileDeleted, 0) = 0 AND DD.CicloId = {2} AND DD.NUM_DOC > 0) BEGIN" & vbCrLf & _
                                                vbTab & "SELECT 1 As RES;" & vbCrLf & _
                                                "END ELSE BEGIN" & vbCrLf & _
                                                vbTab & "SELECT 0 As RES;" & vbCrLf & _
                                                "END", IdDoc, IdGrupo, IdCiclo)
            Return SqlHelper.ExecuteScalar(query, Me.ConnectionString)
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_PasosFlujoDeTrabajoDAL.ValidateDigitGruposUsuario: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Same join and cycle rule as GetDigitalizadorActive, but returns the step's
    ''' DigitalizaParaFirmar flag, with a null flag read as 0 and therefore False.
    ''' </summary>
    Public Function GetPermisoFirmaDigit(ByVal IdCiclo As Integer, ByVal IdGrupo As Integer) As Boolean
        Try
            Dim PasosFlujoDeTrabajoTable As String = GetHeaderTableName(BookName, CONFIG.SystemConnectionString)
            Dim GruposFirmantesTable As String = GetHeaderTableName("iGruposFirmantes", CONFIG.SystemConnectionString)

            ' As in GetDigitalizadorActive, the group must be active and belong to the same cycle
            ' as the step, or no row is returned.
            Dim queryString As String = String.Format("SELECT ISNULL(PFT.DigitalizaParaFirmar,0) AS DigitalizaParaFirmar FROM {2} PFT LEFT OUTER JOIN {3} GF ON PFT.OrdenDelPaso = GF.PasoFlujoTrabajo WHERE GF.NUM_DOC > 0 And GF.CicloId = {0} AND PFT.IdCiclo = {0} AND GF.NUM_DOC = {1}  AND PFT.NUM_DOC > 0;", IdCiclo, IdGrupo, PasosFlujoDeTrabajoTable, GruposFirmantesTable)

            Return SqlHelper.ExecuteScalar(queryString, Me.ConnectionString)
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_PasosFlujoDeTrabajoDAL.GetDigitalizadorActive: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

#End Region


End Class
End Namespace
