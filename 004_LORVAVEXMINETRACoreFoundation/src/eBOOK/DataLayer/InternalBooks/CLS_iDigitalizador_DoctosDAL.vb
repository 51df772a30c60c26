' Reads, writes and retires rows of one book's header table, whose name comes from
' GetHeaderTableName for BookName, and moves document files between disk and the database. Lookups
' and Insert/Update use the global SystemConnectionString directly. The delete methods, the file
' helpers and GetDeleteRule go through the ConnectionString property and the local
' ExecuteNonQuery/ExecuteDatatable pair. Insert must get a folio from InsertinBook before the file
' bytes can be stored, because the byte update targets that num_doc. Deletion either negates
' num_doc, which hides the row from the NUM_DOC > 0 lookups, or only sets FileDeleted.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Data.SqlClient

Namespace eBOOK.DataLayer.InternalBooks
Public Class CLS_iDigitalizador_DoctosDAL
    ''' <summary>
    ''' Book key passed to every GetHeaderTableName and InsertinBook call, so every query in this
    ''' class resolves to the same header table.
    ''' </summary>
    Public Const BookName As String = "iDigitalizador_Doctos"

#Region "Properties"
    ''' <summary>
    ''' Backing field for ConnectionString; stays Nothing unless the constructor or a caller assigns
    ''' it.
    ''' </summary>
    Private m_ConnectionString As String

    ''' <summary>
    ''' Copies the global connection string only when it is non-empty; otherwise ConnectionString
    ''' stays Nothing until a caller sets it, and every method that uses the property would then
    ''' open a connection with no target.
    ''' </summary>
    Public Sub New()
        If Not String.IsNullOrEmpty(PROCNASA.GLOBAL.CONFIG.SystemConnectionString) Then
            ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString
        End If
    End Sub

    Public Property ConnectionString() As String
        Get
            Return Me.m_ConnectionString
        End Get
        Set(ByVal Value As String)
            Me.m_ConnectionString = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Returns the live rows for one cycle and document; GrupoFirmanteId is accepted but not placed
    ''' in the filter.
    ''' </summary>
    Public Function GetDigitalDocumentsByDocId(ByVal CicloId As Integer, ByVal DocId As Integer, ByVal GrupoFirmanteId As Integer) As DataTable
        Dim Ds As DataTable = Nothing

        Try
            Dim strSQL As String
            Dim strHead As String

            strHead = Functions.GetHeaderTableName(BookName)
            ' Placeholders are reordered by index: for CicloId 4 and DocId 9 the text becomes "...
            ' WHERE CicloId = 4 AND DocId = 9 AND NUM_DOC > 0;", and the last test excludes rows
            ' negated by Delete or DeleteByNumDoc.
            strSQL = String.Format("SELECT * FROM {0} WHERE {1} = {3} AND {2} = {4} AND NUM_DOC > 0;", _
                                   strHead, "CicloId", "DocId", CicloId, DocId)

            Ds = SqlHelper.ExecuteDatatable(strSQL, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

            Return Ds
        Catch ex As Exception
            Dim msg As String = String.Format("GetDigitalDocumentsByDocId: {0}", ex.Message)
            Console.WriteLine(msg)
            ' Only the message is carried into the new exception, prefixed with the method name;
            ' the original exception type and stack are not attached.
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Same lookup as GetDigitalDocumentsByDocId but filtered by BookId, DocId and GrupoFirmanteId
    ''' instead of CicloId.
    ''' </summary>
    Public Function GetDigitalDocuments69ByDocId(ByVal BookId As Integer, ByVal DocId As Integer, ByVal GrupoFirmanteId As Integer) As DataTable
        Dim Ds As DataTable = Nothing

        Try
            Dim strSQl As String
            Dim strHead As String

            strHead = Functions.GetHeaderTableName(BookName)
            ' For BookId 2, DocId 9 and GrupoFirmanteId 5 this yields "WHERE BookId = 2 AND DocId
            ' = 9 AND GrupoFirmanteId = 5 AND NUM_DOC > 0;".
            strSQl = String.Format("SELECT * FROM {0} WHERE {1} = {3} AND {2} = {4} AND {5} = {6} AND NUM_DOC > 0;",
                                   strHead, "BookId", "DocId", BookId, DocId, "GrupoFirmanteId", GrupoFirmanteId)

            Ds = SqlHelper.ExecuteDatatable(strSQl, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

            Return Ds
        Catch ex As Exception
            Dim msg As String = String.Format("GetDigitalDocuments69ByDocId: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Loads the row whose num_doc equals Id; this query has no NUM_DOC &gt; 0 test, so a negative
    ''' Id reaches a row retired by Delete.
    ''' </summary>
    Public Function GetEntityObject(ByVal Id As Integer) As eBook.EntityObjects.InternalBooks.CLS_iDigitalizador_DoctosInfo
        Try
            Dim strHead As String = Functions.GetHeaderTableName(BookName, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            Dim strSQL As String = String.Format("Select * from {0} where num_doc = {1}", strHead, Id)

            Dim ds As DataTable = SqlHelper.ExecuteDatatable(strSQL, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

            ' Created before the row check, so a missing row returns a default object rather than
            ' Nothing; callers cannot detect "not found" by testing for Nothing.
            Dim iDigitalizador As New eBook.EntityObjects.InternalBooks.CLS_iDigitalizador_DoctosInfo

            If ds IsNot Nothing Then
                If ds.Rows.Count > 0 Then
                    With iDigitalizador
                        ' IIf evaluates both branches, then keeps the object's current value when
                        ' the column is DBNull, so each null column leaves that property at its
                        ' default.
                        .Id = IIf(IsDBNull(ds.Rows(0)("Num_Doc")), .Id, ds.Rows(0)("Num_Doc"))
                        .CicloId = IIf(IsDBNull(ds.Rows(0)("CicloId")), .CicloId, ds.Rows(0)("CicloId"))
                        .GrupoFirmanteId = IIf(IsDBNull(ds.Rows(0)("GrupoFirmanteId")), .GrupoFirmanteId, ds.Rows(0)("GrupoFirmanteId"))
                        .Descripcion = IIf(IsDBNull(ds.Rows(0)("Descripcion")), .Descripcion, ds.Rows(0)("Descripcion"))
                        .ArchivoDir = IIf(IsDBNull(ds.Rows(0)("ArchivoDir")), .ArchivoDir, ds.Rows(0)("ArchivoDir"))
                        .FileSize = IIf(IsDBNull(ds.Rows(0)("FileSize")), .FileSize, ds.Rows(0)("FileSize"))
                        .DocId = IIf(IsDBNull(ds.Rows(0)("DocId")), .DocId, ds.Rows(0)("DocId"))
                        .BookId = IIf(IsDBNull(ds.Rows(0)("BookId")), .BookId, ds.Rows(0)("BookId"))
                        .FileType = IIf(IsDBNull(ds.Rows(0)("FileType")), .FileType, ds.Rows(0)("FileType"))
                        .FileName = IIf(IsDBNull(ds.Rows(0)("FileName")), .FileName, ds.Rows(0)("FileName"))
                        .FileDeleted = IIf(IsDBNull(ds.Rows(0)("FileDeleted")), .FileDeleted, ds.Rows(0)("FileDeleted"))
                    End With
                End If
            End If

            Return iDigitalizador
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_iDigitalizador_DoctosDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Creates the row first, then stores the file named by ArchivoDir into its FileData column;
    ''' returns the new folio.
    ''' </summary>
    Public Function Insert(ByVal iDigitalizador As eBook.EntityObjects.InternalBooks.CLS_iDigitalizador_DoctosInfo) As Integer
        Try
            If iDigitalizador IsNot Nothing Then
                With iDigitalizador
                    ' FileData is left out here because the bytes are written afterwards by a
                    ' parameterized update in InsertDocumentFileToDb.
                    Dim fields As New List(Of Common.DataLayer.CLS_FieldValues)
                    With iDigitalizador
                        fields.Add(New Common.DataLayer.CLS_FieldValues("CicloId", .CicloId, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("GrupoFirmanteId", .GrupoFirmanteId, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("Descripcion", .Descripcion, FieldType.Texto))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("ArchivoDir", .ArchivoDir, FieldType.Texto))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("FileSize", .FileSize, FieldType.Texto))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("DocId", .DocId, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("BookId", .BookId, FieldType.Numero))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("FileType", .FileType, FieldType.Texto))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("FileName", .FileName, FieldType.Texto))
                        fields.Add(New Common.DataLayer.CLS_FieldValues("FileDeleted", .FileDeleted, FieldType.SiNo))
                    End With

                    ' The folio must be copied into Id before InsertDocumentFileToDb runs, since
                    ' that update's WHERE uses num_doc = Id. If the file step throws, the row
                    ' inserted here remains and the wrapped exception is raised.
                    Dim folio As Integer = eBook.DataLayer.Functions.InsertinBook(BookName, fields, Nothing, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                    'Insercion de archivos anexos
                    iDigitalizador.Id = folio

                    'Insertamos el archivo anexo en BD
                    InsertDocumentFileToDb(iDigitalizador)

                    Return folio
                End With
            Else
                ' A Nothing argument is turned into an exception here, which the Catch below
                ' rewraps with the Insert prefix.
                Throw New Exception("No recibí el parámetro de iDigitalizador_Doctos.")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_iDigitalizador_DoctosDAL.Insert: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Builds the full column list, including FileData, and returns whatever InsertinBook returns
    ''' for it.
    ''' </summary>
    Public Function Update(ByVal iDigitalizador As eBook.EntityObjects.InternalBooks.CLS_iDigitalizador_DoctosInfo) As Integer
        Try
            If iDigitalizador IsNot Nothing Then
                With iDigitalizador
                    Dim fields As New List(Of Common.DataLayer.CLS_FieldValues)

                    fields.Add(New Common.DataLayer.CLS_FieldValues("CicloId", .CicloId, FieldType.Numero))
                    fields.Add(New Common.DataLayer.CLS_FieldValues("GrupoFirmanteId", .GrupoFirmanteId, FieldType.Numero))
                    fields.Add(New Common.DataLayer.CLS_FieldValues("Descripcion", .Descripcion, FieldType.Texto))
                    fields.Add(New Common.DataLayer.CLS_FieldValues("ArchivoDir", .ArchivoDir, FieldType.Texto))
                    fields.Add(New Common.DataLayer.CLS_FieldValues("FileSize", .FileSize, FieldType.Texto))
                    fields.Add(New Common.DataLayer.CLS_FieldValues("FileData", .FileData, FieldType.Numero))
                    fields.Add(New Common.DataLayer.CLS_FieldValues("DocId", .DocId, FieldType.Numero))
                    fields.Add(New Common.DataLayer.CLS_FieldValues("BookId", .BookId, FieldType.Numero))
                    fields.Add(New Common.DataLayer.CLS_FieldValues("FileType", .FileType, FieldType.Texto))
                    fields.Add(New Common.DataLayer.CLS_FieldValues("FileName", .FileName, FieldType.Texto))
                    fields.Add(New Common.DataLayer.CLS_FieldValues("FileDeleted", .FileDeleted, FieldType.SiNo))

                    'Actualizamos la información del expediente
                    Return eBook.DataLayer.Functions.InsertinBook(BookName, fields, Nothing, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                End With
            Else
                Throw New Exception("No recibí el parámetro de iDigitalizador_Doctos.")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_iDigitalizador_DoctosDAL.Update: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Soft delete: negating num_doc hides the row from lookups that require NUM_DOC &gt; 0 while
    ''' keeping it in the table.
    ''' </summary>
    Public Function Delete(ByVal Id As Integer, ByVal CicloId As Integer, ByVal GrupoFirmanteId As Integer) As Integer
        Dim strHead As String = Functions.GetHeaderTableName(BookName, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
        ' For Id 12, CicloId 3 and GrupoFirmanteId 7: "Update T set num_doc = num_doc * -1 where
        ' num_doc = 12 And CicloId = 3 And GrupoFirmanteId = 7; select @@RowCount;". A second call
        ' finds no row 12 and returns 0.
        Dim strSQl As String = String.Format("Update {0} set num_doc = num_doc * -1 where num_doc = {4} And {1} = {3} And {2} = {5}; select @@RowCount;",
                                             strHead, "CicloId", "GrupoFirmanteId", CicloId, Id, GrupoFirmanteId)
        ' ExecuteScalar returns the @@RowCount value, so the result is the number of rows the
        ' update touched.
        Return SqlHelper.ExecuteScalar(strSQl, ConnectionString)
    End Function

    ''' <summary>
    ''' Marks the file as deleted with FileDeleted = 1 but leaves num_doc positive, so the row still
    ''' appears in the lookups above.
    ''' </summary>
    Public Function DeletedIndicator(ByVal Id As Integer, ByVal CicloId As Integer, ByVal GrupoFirmanteId As Integer) As Integer
        Dim strHead As String = Functions.GetHeaderTableName(BookName, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
        Dim strSQl As String = String.Format("Update {0} set FileDeleted = 1 where num_doc = {4} And {1} = {3} And {2} = {5}; select @@RowCount;",
                                             strHead, "CicloId", "GrupoFirmanteId", CicloId, Id, GrupoFirmanteId)
        Return SqlHelper.ExecuteScalar(strSQl, ConnectionString)
    End Function

    ''' <summary>
    ''' Negates num_doc by number alone, without the cycle and group checks that Delete applies;
    ''' returns the affected row count.
    ''' </summary>
    Public Function DeleteByNumDoc(ByVal Id As Integer) As Integer
        Dim strHead As String = Functions.GetHeaderTableName(BookName, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
        Dim strSQl As String = String.Format("Update {0} set num_doc = num_doc * -1 where num_doc = {1} ; select @@RowCount;",
                                             strHead, Id)
        Return SqlHelper.ExecuteScalar(strSQl, ConnectionString)
    End Function

    ''' <summary>
    ''' Sets FileDeleted = 1 by num_doc alone and returns the number of rows changed.
    ''' </summary>
    Public Function DeletedIndicatorByNumDoc(ByVal Id As Integer) As Integer
        Dim strHead As String = Functions.GetHeaderTableName(BookName, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
        Dim strSQl As String = String.Format("Update {0} set FileDeleted = 1 where num_doc = {1} ; select @@RowCount;",
                                             strHead, Id)
        Return SqlHelper.ExecuteScalar(strSQl, ConnectionString)
    End Function

    ''' <summary>
    ''' Funcion para insertar el archivo en la base de datos
    ''' </summary>
    Private Function InsertDocumentFileToDb(ByVal iDigitalizador As eBook.EntityObjects.InternalBooks.CLS_iDigitalizador_DoctosInfo) As Integer
        'Validamos que venga la ruta del archivo'
        If iDigitalizador.ArchivoDir <> String.Empty And IO.File.Exists(iDigitalizador.ArchivoDir) = True Then
            ' Reached only when ArchivoDir is non-empty and the file exists; otherwise nothing is
            ' written and no error is raised.
            Dim Maestro As New eBook.DataLayer.CLS_MAESTRA
            Maestro.ConnectionString = ConnectionString
            Dim HeaderName As String = Maestro.GetHeaderTableName(BookName)
            Dim fsDocFile As New IO.FileStream(iDigitalizador.ArchivoDir, IO.FileMode.Open, IO.FileAccess.Read)
            ' VB array bounds are inclusive, so Length - 1 yields exactly Length bytes; a 0-byte
            ' file gives an empty array.
            Dim bFileData(fsDocFile.Length - 1) As Byte
            Dim lBytesRead As Integer = fsDocFile.Read(bFileData, 0, bFileData.Length)
            fsDocFile.Close()
            'asignar los datos a la base de datos
            Dim sSQL = String.Format("update {0} set {1}=@{1} where (num_doc={2})", HeaderName, "FileData", iDigitalizador.Id)
            Dim ParamNames() As String = New String() {"@FileData"}
            Dim ParamValues() As Object = New Object() {bFileData}

            ' The bytes are bound as a parameter rather than formatted into the SQL; lBytesRead is
            ' overwritten with the affected row count.
            lBytesRead = ExecuteNonQuery(sSQL, ParamNames, ParamValues)
        End If
    End Function
    ''' <summary>
    ''' Funcion que trae el archivo digitalizado desde la base de datos y lo devuelve como un arreglo de bytes
    ''' </summary>
    Public Function GetDocumentFileFromDb(ByVal Folio As Integer) As Byte()
        ' Stays Nothing and is returned when no row matches or FileData is DBNull.
        Dim hrProcnasaSeguridad As Byte() = Nothing
        Dim oBytes As Byte()

        Try
            Dim Maestro As New eBook.DataLayer.CLS_MAESTRA
            Maestro.ConnectionString = ConnectionString
            Dim HeaderName As String = Maestro.GetHeaderTableName(BookName)
            Dim FieldName As String = "FileData"

            'traer el contenido de la base de datos
            Dim sSQL = String.Format("select {0} from {1} where (num_doc={2})", FieldName, HeaderName, Folio)
            ' Folio is formatted straight into the WHERE clause, so no parameter arrays are
            ' passed.
            Dim tblImg As DataTable = ExecuteDatatable(sSQL, Nothing, Nothing)
            'si la imagen está vacía retornamos Nothing
            If tblImg.Rows.Count > 0 Then
                ' A positive folio that was negated by Delete no longer matches, and falls through
                ' to the Nothing return.
                If Not IsDBNull(tblImg.Rows(0).Item(FieldName)) Then
                    oBytes = tblImg.Rows(0).Item(FieldName)
                    If oBytes IsNot Nothing Then
                        Try
                            Return oBytes
                        Catch ex As Exception
                            Dim x = Nothing
                        End Try
                    End If
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return hrProcnasaSeguridad
    End Function

    Public Function AttachFile(ByVal DigitalDocumentsInfo As eBook.EntityObjects.InternalBooks.CLS_iDigitalizador_DoctosInfo) As Integer
        Dim ProcnasaFileAttachInfo As New eBook.EntityObjects.CLS_FileAttachInfo
        Dim ProcnasaFileAttach As New DataLayer.CLS_FileAttach

        Try
            ' ProgramSec value that, together with IdSec = folio, is the key used to find an
            ' earlier attachment.
            Dim strProgramSec As String = "@Digitalizacion"
            Dim nFolio As Integer = DigitalDocumentsInfo.Id
            Dim sPath As String = DigitalDocumentsInfo.ArchivoDir

            ' A Nothing ArchivoDir makes sPath.Trim throw; that exception is rewrapped by the
            ' Catch below.
            If nFolio > 0 AndAlso Not String.IsNullOrEmpty(sPath.Trim) Then
                Dim file As New IO.FileInfo(sPath.Trim)
                If file.Exists Then
                    Dim nFileAttachId As Integer = 0, collectionExist As New List(Of eBook.EntityObjects.CLS_FileAttachInfo)

                    'VALIDAMOS QUE NO EXISTA EL REGISTRO'
                    ProcnasaFileAttachInfo.IdSec = nFolio
                    ProcnasaFileAttachInfo.ProgramSec = strProgramSec
                    ' Only the first match is used; its Id becomes nFileAttachId when positive.
                    collectionExist = ProcnasaFileAttach.SimpleHelpFindBy(ProcnasaFileAttachInfo)
                    If collectionExist IsNot Nothing AndAlso collectionExist.Count > 0 AndAlso collectionExist.Item(0).Id > 0 Then
                        nFileAttachId = collectionExist.Item(0).Id
                    End If

                    ' The file was checked to exist just above; the stream is closed in the
                    ' Finally whether or not the size check throws.
                    Dim LoadFile As New IO.FileStream(file.FullName, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
                    Try
                        Dim bytes(LoadFile.Length - 1) As Byte
                        LoadFile.Read(bytes, 0, LoadFile.Length)

                        ' The limit is 3 × 1024 × 1024 = 3,145,728 bytes; a 3,145,729-byte file is
                        ' fully read and then rejected here.
                        If LoadFile.Length > 3145728L Then
                            Throw New Exception("El archivo no puede ser mayor a 3 MB")
                        End If

                        'Cargamos el archivo'
                        With ProcnasaFileAttachInfo
                            .FileName = file.Name
                            .FileData = bytes
                            ' FileInfo.Extension includes the dot, so a scan.pdf is stored with
                            ' ContentType ".pdf".
                            .ContentType = file.Extension
                            .AttachDate = Now
                        End With
                    Finally
                        LoadFile.Close()
                    End Try
                    Dim nReturn As Integer = 0
                    ' An existing attachment is deleted and a new one inserted, so the replacement
                    ' gets a new record instead of an in-place update.
                    If nFileAttachId > 0 Then
                        'SI EL REGISTRO YA EXISTE LO ACTUALIZAMOS'
                        ProcnasaFileAttach.Delete(nFileAttachId)
                        nReturn = ProcnasaFileAttach.Insert(ProcnasaFileAttachInfo)
                    Else
                        'INSERTAMOS EL NUEVO ARCHIVO'
                        nReturn = ProcnasaFileAttach.Insert(ProcnasaFileAttachInfo)
                    End If

                    'VALIDAMOS QUE HAYA INSERTADO CORRECTAMENTE'
                    If nReturn >= 0 Then
                        ' When nReturn is negative the method falls through to its end and returns
                        ' the Integer default, 0.
                        Return nFolio
                    End If
                End If
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_DigitalDocumentsDAL.Attachfile: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Reports whether the signer group allows deleting digitized files, read from
    ''' GF.DigiFileDelete with null treated as 0. No row, a DBNull result or any exception all yield
    ''' False.
    ''' </summary>
    Public Function GetDeleteRule(ByVal CicloId As Integer, ByVal GrupoFirmanteId As Integer) As Boolean
        Try

            Dim strHead As String = ""
            Dim strHeadCF As String = ""
            Dim strHeadGF As String = ""
            Dim strHeadPF As String = ""
            Dim strSQl As String = ""

            Dim maestro As New eBook.DataLayer.CLS_MAESTRA
            maestro.ConnectionString = ConnectionString
            strHead = maestro.GetHeaderTableName(BookName)
            strHeadCF = maestro.GetHeaderTableName("iCicloDeFirmas")
            strHeadGF = maestro.GetHeaderTableName("iGruposFirmantes")
            strHeadPF = maestro.GetHeaderTableName("iPasosFlujoDeTrabajo")
            Dim FieldName As String = "FileData"

            'traer el contenido de la base de datos
            strSQl = String.Format("
SELECT ISNULL(GF.DigiFileDelete, 0) AS [Res] FROM {0} CF
LEFT JOIN
{1} GF ON CF.NUM_DOC = GF.CicloId
LEFT JOIN
{2} PF ON CF.NUM_DOC = PF.IdCiclo AND GF.OrdenJerarquico = PF.OrdenDelPaso
WHERE CF.NUM_DOC = {3} AND GF.NUM_DOC = {4};", strHeadCF, strHeadGF, strHeadPF, CicloId, GrupoFirmanteId)
            ' Because the WHERE tests GF.NUM_DOC, a cycle with no matching group returns no row
            ' rather than a null one. Extra rows from the step join do not matter, since only the
            ' first row is read.
            Dim tblImg As DataTable = ExecuteDatatable(strSQl, Nothing, Nothing)
            If tblImg.Rows.Count > 0 Then
                If Not IsDBNull(tblImg.Rows(0).Item("Res")) Then
                    ' The ISNULL result is 0 or the stored flag, and CType maps 0 to False and any
                    ' non-zero value to True.
                    Return CType(tblImg.Rows(0).Item("Res"), Boolean)
                End If
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Permite ejecutar un comando SQL sin recuperar datos
    ''' </summary>
    ''' <param name="CommandText">Instrucción de ejecución para la base de datos</param>
    ''' <param name="ParamNames">Matriz de nombres de parámetros a utilizar dentro de la consulta</param>
    ''' <param name="ParamValues">Matriz de valores a utilizar dentro de la consulta</param>
    ''' <returns>Regresa el número de filas afectadas en la base de datos</returns>
    Public Function ExecuteNonQuery(ByVal CommandText As String, ByVal ParamNames As String(), ByVal ParamValues As Object()) As Integer
        Dim lRes As Integer
        Dim cn As New SqlConnection(ConnectionString)
        cn.Open()
        Dim cm As New SqlCommand(CommandText, cn)
        Try
            ' CommandTimeout is in seconds: 120 here for writes, against 480 for reads in
            ' ExecuteDatatable.
            cm.CommandTimeout = 120

            'asignamos los parámetros a la base de datos
            If ParamNames IsNot Nothing Then SetCommandParameters(cm, ParamNames, ParamValues)
            ' Returns the rows affected as reported by SqlCommand.ExecuteNonQuery.
            lRes = cm.ExecuteNonQuery()
        Finally
            ' Closed and disposed in the Finally, so the connection is released even when the
            ' command throws; the exception itself still propagates.
            cn.Close()
            If Not cn Is Nothing Then cn.Dispose()
            If Not cm Is Nothing Then cm.Dispose()
        End Try

        Return lRes
    End Function
    ''' <summary>
    ''' Permite ejecutar una consulta SQL sobre la base de datos.
    ''' </summary>
    ''' <param name="CommandText">Instrucción de consulta SQL</param>
    ''' <param name="ParamNames">Matriz de nombres de parámetros para la consulta</param>
    ''' <param name="ParamValues">Valores utilizados dentro de los parámetros</param>
    ''' <returns>Regresa una colección de resultados obtenidos mediante la consulta SQL</returns>
    Public Function ExecuteDatatable(ByVal CommandText As String, ByVal ParamNames As String(), ByVal ParamValues As Object()) As DataTable
        Dim Dt As New DataTable

        'inicializamos los objetos necesarios
        Dim cn As New SqlConnection(ConnectionString)
        cn.Open()
        Dim cm As New SqlCommand(CommandText, cn)
        Dim da As SqlDataAdapter = Nothing
        Try
            ' Reads get 480 seconds before the command times out.
            cm.CommandTimeout = 480
            'asignamos los parámetros a la base de datos
            If ParamNames IsNot Nothing Then SetCommandParameters(cm, ParamNames, ParamValues)
            'asignamos los parametros al adaptador de datos
            da = New SqlDataAdapter(cm)
            ' Fill runs on the already-open connection; an empty result still returns a table with
            ' zero rows, never Nothing.
            da.Fill(Dt)
        Finally
            cn.Close()
            If Not cn Is Nothing Then cn.Dispose()
            If Not cm Is Nothing Then cm.Dispose()
            If Not da Is Nothing Then da.Dispose()
        End Try

        Return Dt
    End Function

    ''' <summary>
    ''' Permite configurar los parámetros de ejecución de un comando
    ''' </summary>
    ''' <param name="Command">Objeto comando que ejecutará las instrucciones para la base de datos</param>
    ''' <param name="ParamNames">Matriz de nombres de los parámetros</param>
    ''' <param name="ParamValues">Matriz de valores de los parámetros</param>
    Private Sub SetCommandParameters(ByVal Command As SqlCommand, ByVal ParamNames As String(), ByVal ParamValues As Object())
        ' When the two arrays differ in length nothing is bound, so a command that refers to
        ' "@FileData" would then fail at execution.
        If ParamNames.Length = ParamValues.Length Then
            For k As Integer = 0 To ParamNames.Length - 1
                ' AddWithValue infers the SQL type from the value, so a Byte() binds as varbinary.
                Command.Parameters.AddWithValue(ParamNames(k), ParamValues(k))
            Next
        End If
    End Sub

End Class
End Namespace
