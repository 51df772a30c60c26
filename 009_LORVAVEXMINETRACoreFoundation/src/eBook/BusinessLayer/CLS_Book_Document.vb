' Keeps one book document split across a header table and a detail table, each reached through its
' own data-layer object, which is created only when the book names that table. Callers pass a
' document number (and optional filters) to both objects through SetNumDocto, edit dtEnc and
' dtDet, then call Save. Save writes the header first, reads back its key, stamps that key and the
' document number into the detail rows, and then writes the detail. Delete marks the document by
' negating num_doc. Import, copy and move build a second instance for another book and copy
' columns between the two. The shared Binding function fills dependent field values from a help
' table.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Namespace eBook.BusinessLayer
    Public Class CLS_Book_Document

#Region " Private Variables "
        ''' <summary>
        ''' Book definition: its table names decide which data objects exist, and its Id is written
        ''' to CVE_BLOQ by Save.
        ''' </summary>
        Private m_Book As CLS_BookInfo
        ''' <summary>
        ''' Header data object; stays Nothing when the book's header table name is blank, so every
        ''' method checks it before use.
        ''' </summary>
        Private m_EncData As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Book_Document
        ''' <summary>
        ''' Detail data object; stays Nothing when the book's detail table name is blank.
        ''' </summary>
        Private m_DetData As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Book_Document
        ''' <summary>
        ''' User looked up once at construction from the global login;
        ''' ValidateDocumentforModification reads its permissions.
        ''' </summary>
        Private nUser As CLS_USUARIO
        ''' <summary>
        ''' Written to BLQPADRE on every header Save; stays 0 unless ParentBook is assigned first.
        ''' </summary>
        Private m_ParentBook As Integer
        ''' <summary>
        ''' Header key taken from the data layer after the last successful header write in Save; 0
        ''' until then.
        ''' </summary>
        Private m_cve_enc As Integer
        ''' <summary>
        ''' Login source for the audit columns Save writes; starts as nUser but callers may replace
        ''' it.
        ''' </summary>
        Private m_UserInfo As CLS_USUARIO
#End Region

#Region " Public Members "
        ''' <summary>
        ''' Forwards to the header data object's table, so using it when the book has no header
        ''' table fails on the Nothing reference.
        ''' </summary>
        Public Property dtEnc() As DataTable
            Set(ByVal Value As DataTable)
                m_EncData.dtDocument = Value
            End Set
            Get
                Return m_EncData.dtDocument
            End Get
        End Property
        ''' <summary>
        ''' Forwards to the detail data object's table; fails the same way when the book has no
        ''' detail table.
        ''' </summary>
        Public Property dtDet() As DataTable
            Set(ByVal Value As DataTable)
                m_DetData.dtDocument = Value
            End Set
            Get
                Return m_DetData.dtDocument
            End Get
        End Property

        ''' <summary>
        ''' Must be set before Save to give BLQPADRE a value other than 0.
        ''' </summary>
        Public WriteOnly Property ParentBook() As Integer
            Set(ByVal Value As Integer)
                m_ParentBook = Value
            End Set
        End Property

        ''' <summary>
        ''' Meaningful only after Save has reached the point where it reads the header key.
        ''' </summary>
        Public ReadOnly Property HDRId() As Integer
            Get
                Return m_cve_enc
            End Get
        End Property

        Public Property UserInfo() As CLS_USUARIO
            Get
                Return m_UserInfo
            End Get
            Set(ByVal Value As CLS_USUARIO)
                m_UserInfo = Value
            End Set
        End Property

#End Region

#Region " Constructor y de Inicialización "

        ''' <summary>
        ''' Uses the system connection string from CONFIG for both data objects.
        ''' </summary>
        Public Sub New(ByVal Book As CLS_BookInfo)
            Initialize(Book, CONFIG.SystemConnectionString)
        End Sub
        Public Sub New(ByVal Book As CLS_BookInfo, ByVal ConnectionString As String)
            Initialize(Book, ConnectionString)
        End Sub
        ''' <summary>
        ''' A table name that is Nothing or only spaces, such as "  ", trims to "" and leaves the
        ''' matching data object Nothing. The login falls back to "LORVAVEX" when no global user is
        ''' set, and the user record found for it becomes both nUser and the initial UserInfo.
        ''' </summary>
        Private Sub Initialize(ByVal Book As CLS_BookInfo, ByVal ConnectionString As String)
            m_Book = Book
            If Not m_Book.HeaderTableName Is Nothing AndAlso Not m_Book.HeaderTableName.Trim() = "" Then
                m_EncData = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Book_Document(m_Book.HeaderTableName, ConnectionString)
            End If
            If Not m_Book.DetailTableName Is Nothing AndAlso Not m_Book.DetailTableName.Trim() = "" Then
                m_DetData = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Book_Document(m_Book.DetailTableName, ConnectionString)
            End If

            ' This is a global setting, so building any instance changes it for all other code in
            ' the process.
            CONFIG.CLAVE_SISTEMA = "eBOOK"
            Dim vUser As String

            If Not gUsuario Is Nothing Then
                vUser = gUsuario.Login
            Else
                vUser = "LORVAVEX"
            End If

            nUser = CLS_USUARIO.GetUsuaurioByLogin_(vUser)
            m_UserInfo = nUser
        End Sub

#End Region

#Region " Metodos Públicos "

        ''' <summary>
        ''' Passes the same number to whichever data objects exist and leaves their filters as they
        ''' were. Any failure is rethrown as a plain Exception that keeps only the message, prefixed
        ''' with the method name.
        ''' </summary>
        Public Sub SetNumDocto(ByVal Num_Doc As Integer)
            Try
                If Not m_EncData Is Nothing Then
                    m_EncData.Num_Doc = Num_Doc
                End If

                If Not m_DetData Is Nothing Then
                    m_DetData.Num_Doc = Num_Doc
                End If

            Catch ex As Exception
                Dim exMessage As String = String.Format("CLS_Book_Document.SetNumDocto: {0}", ex.Message)
                Console.WriteLine(exMessage)
                Throw New Exception(exMessage)
            End Try

        End Sub

        ''' <summary>
        ''' Only the header gets the filter, and it is assigned before the number, so the filter is
        ''' already in place when Num_Doc is set. The detail keeps its previous filter.
        ''' </summary>
        Public Sub SetNumDocto(ByVal Num_Doc As Integer, ByVal PredefinedFilter As String)
            Try
                If Not m_EncData Is Nothing Then
                    m_EncData.PredefinedFilter = PredefinedFilter
                    m_EncData.Num_Doc = Num_Doc
                End If

                If Not m_DetData Is Nothing Then
                    m_DetData.Num_Doc = Num_Doc
                End If

            Catch ex As Exception
                Dim exMessage As String = String.Format("CLS_Book_Document.SetNumDocto: {0}", ex.Message)
                Console.WriteLine(exMessage)
                Throw New Exception(exMessage)
            End Try

        End Sub

        ''' <summary>
        ''' Each data object gets its own filter, again assigned before the number.
        ''' </summary>
        Public Sub SetNumDocto(ByVal Num_Doc As Integer, ByVal PredefinedFilterENC As String,
                               ByVal PredefinedFilterDET As String)
            Try
                If Not m_EncData Is Nothing Then
                    m_EncData.PredefinedFilter = PredefinedFilterENC
                    m_EncData.Num_Doc = Num_Doc
                End If

                If Not m_DetData Is Nothing Then
                    m_DetData.PredefinedFilter = PredefinedFilterDET
                    m_DetData.Num_Doc = Num_Doc
                End If

            Catch ex As Exception
                Dim exMessage As String = String.Format("CLS_Book_Document.SetNumDocto: {0}", ex.Message)
                Console.WriteLine(exMessage)
                Throw New Exception(exMessage)
            End Try

        End Sub

        ''' <summary>
        ''' Writes the header with True and then the detail with False. A negative header result
        ''' returns at once and the detail is not written. When both writes succeed, the detail's
        ''' result is returned. For example, header 1 and detail 3 return 3. The result is 0 when
        ''' neither object exists.
        ''' </summary>
        Public Function Update() As Integer
            Dim vResult As Integer = 0
            Try
                If Not m_EncData Is Nothing Then
                    vResult = m_EncData.Update(True)
                    If vResult < 0 Then Return vResult
                End If
                If Not m_DetData Is Nothing Then
                    vResult = m_DetData.Update(False)
                    If vResult < 0 Then Return vResult
                End If
                Return vResult
            Catch ex As Exception
                Dim exMessage As String = String.Format("CLS_Book_Document.Update: {0}", ex.Message)
                Console.WriteLine(exMessage)
                Throw New Exception(exMessage)
            End Try
        End Function

        ''' <summary>
        ''' Soft delete: every positive num_doc is negated, so 125 becomes -125 and fha_cambio is
        ''' set to now. Rows whose value is null, non-numeric or already 0 or less are skipped, so a
        ''' second Delete does not flip them back. vNumDoc ends as the last positive header number
        ''' found, or 0, and is used only in the log text. Header rows also get ultimousr when a
        ''' global user exists; detail rows do not.
        ''' </summary>
        Public Function Delete() As Integer
            Dim vRows() As DataRow
            Try
                Dim vNumDoc As Integer = 0
                Dim vUpdated As Integer
                Dim vRow As DataRow
                If Not m_EncData Is Nothing AndAlso Not m_EncData.dtDocument Is Nothing AndAlso
                        m_EncData.dtDocument.Rows.Count > 0 Then
                    'Obtengo la clave del documento
                    For Each vRow In m_EncData.dtDocument.Rows
                        If Not IsDBNull(vRow("num_doc")) AndAlso IsNumeric(vRow("num_doc")) AndAlso
                                CInt(vRow("num_doc")) > 0 Then
                            vNumDoc = CInt(vRow("num_doc"))
                            vRow("num_doc") *= -1
                            vRow("fha_cambio") = Now
                            If Not gUsuario Is Nothing Then vRow("ultimousr") = gUsuario.Login
                        End If
                    Next
                End If
                If Not m_DetData Is Nothing AndAlso Not m_DetData.dtDocument Is Nothing AndAlso
                        m_DetData.dtDocument.Rows.Count > 0 Then
                    ' Select with CurrentRows returns an array of the rows not marked deleted, so
                    ' changing values while looping over it does not disturb the table's own row
                    ' collection.
                    vRows = m_DetData.dtDocument.Select("", "", DataViewRowState.CurrentRows)
                    If vRows.Length > 0 Then
                        For Each vRow In vRows
                            If Not IsDBNull(vRow("num_doc")) AndAlso IsNumeric(vRow("num_doc")) AndAlso
                                    CInt(vRow("num_doc")) > 0 Then
                                vRow("num_doc") *= -1
                                vRow("fha_cambio") = Now
                            End If
                        Next
                    End If
                End If
                ' Persists the negated numbers through the same header-then-detail order as
                ' Update. The log entry below is written only after this call returns without
                ' throwing.
                vUpdated = Me.Update()

                'Se registra la bitácora
                Dim Bitacora As New Welravia.BusinessLayer.CLS_Bitacora
                Bitacora.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.eEdit,
                                      String.Format("Documento [{0}] borrado satisfactoriamente.", vNumDoc))

                Return vUpdated
            Catch ex As Exception
                Dim exMessage As String = "CLS_Book_Document.Delete: " & ex.Message
                Console.WriteLine(exMessage)
                Throw New Exception(exMessage)
            End Try
        End Function

        ''' <summary>
        ''' Returns 1 to allow a change and 0 to deny it. A change is denied only when the first
        ''' header row's usuario differs from the current login, compared trimmed and
        ''' case-insensitive, and nUser's permission at index 10 is false. For example, "abc " and
        ''' "ABC" count as the same user. With no header rows, the answer is 1.
        ''' </summary>
        Public Function ValidateDocumentforModification() As Integer
            Try
                If Not m_EncData Is Nothing AndAlso Not m_EncData.dtDocument Is Nothing AndAlso m_EncData.dtDocument.Rows.Count > 0 Then
                    With m_EncData.dtDocument
                        If .Rows(0).Item("usuario").ToString().Trim().ToUpper <> gUsuario.Login.Trim().ToUpper AndAlso Not nUser.Permisos.Item(10) Then
                            Return (0)
                        End If
                    End With
                End If
                Return (1)
            Catch ex As Exception
                Dim exMessage As String = "CLS_BOOK_DOCUMENT.ValidateDocumentforModification: " & ex.Message
                Console.WriteLine(exMessage)
                Throw New Exception(exMessage)
            End Try
        End Function

        ''' <summary>
        ''' Only header row 0 is stamped and saved as the document. The result is the saved document
        ''' number, a negative header error code, or 0 when there are no header rows, no detail
        ''' object, or NUM_DOC is still null after the header write.
        ''' </summary>
        Public Function Save() As Integer
            Try
                Dim vResult As String = ""
                Dim vRows() As DataRow
                Dim cve_enc As Integer
                Dim vNumdoc As Integer
                If Not m_EncData Is Nothing AndAlso Not m_EncData.dtDocument Is Nothing AndAlso m_EncData.dtDocument.Rows.Count > 0 Then
                    'Seteo los datos de auditoria
                    Dim vUser As String = "LORVAVEX"
                    If Not Me.UserInfo Is Nothing Then
                        vUser = Me.UserInfo.Login
                    End If
                    With m_EncData.dtDocument
                        ' A null NUM_DOC marks a new document, which gets the creation stamps:
                        ' book id, creation date and creating user. An existing one gets change
                        ' date, last user and ACTUALIZADO reset to 0. Both branches force
                        ' NUMDOCPADRE to 0, set BLQPADRE, and set CONT_ENC to 1 when that column
                        ' exists.
                        If IsDBNull(.Rows(0).Item("NUM_DOC")) Then
                            .Rows(0).Item("CVE_BLOQ") = m_Book.Id
                            .Rows(0).Item("FHA_ALTA") = Now
                            .Rows(0).Item("USUARIO") = vUser
                            .Rows(0).Item("NUMDOCPADRE") = 0
                            .Rows(0).Item("BLQPADRE") = m_ParentBook
                            If .Columns.Contains("CONT_ENC") Then
                                .Rows(0).Item("CONT_ENC") = 1
                            End If
                        Else
                            .Rows(0).Item("FHA_CAMBIO") = DateTime.Now
                            .Rows(0).Item("FHA_CAMBIO") = DateTime.Now
                            .Rows(0).Item("ULTIMOUSR") = vUser
                            .Rows(0).Item("ACTUALIZADO") = 0
                            .Rows(0).Item("NUMDOCPADRE") = 0
                            .Rows(0).Item("BLQPADRE") = m_ParentBook
                            If .Columns.Contains("CONT_ENC") Then
                                .Rows(0).Item("CONT_ENC") = 1
                            End If
                        End If
                    End With
                    'Salvo los datos en el encabezado.
                    vResult = m_EncData.Update(True)
                    ' The header result is held in a String and converted here, so a value such as
                    ' "-1" returns -1 before any detail work starts.
                    If CDbl(vResult) < 0 Then
                        'Ocurrió un error al actualizar los datos del encabezado.
                        Return (CInt(vResult))
                    End If
                    'Si no hay error en encabezado
                    'Obtengo la llave primaria del encabezado, la cual será la llave foranea del detalle
                    cve_enc = m_EncData.GetCve_Enc()
                    ' The header key is kept so HDRId can expose it after Save.
                    m_cve_enc = cve_enc
                    Dim vKey As Object
                    If Not m_DetData Is Nothing AndAlso Not m_DetData.dtDocument Is Nothing Then
                        'Obtengo la llave del encabezado
                        vKey = m_EncData.dtDocument.Rows(0).Item("NUM_DOC")
                        ' NUM_DOC is read again after the header write; for a new document it is
                        ' null until that write fills it in, and if it is still null the method
                        ' falls through and returns 0.
                        If Not IsDBNull(vKey) Then
                            'El encabezado insertó el número del documento.
                            'Actualizo el detalle
                            'Obtengo el documento
                            vNumdoc = vKey
                            ' Both the document number and the header key must be positive before
                            ' any detail row is touched; otherwise the exception below is raised
                            ' and rewrapped by the outer handler.
                            If vNumdoc > 0 And cve_enc > 0 Then
                                'Tengo el número de documento y la clave de la FK en el detalle
                                vRows = m_DetData.dtDocument.Select("", "", DataViewRowState.CurrentRows)
                                ' Only null columns are filled, so detail rows already tied to a
                                ' header keep their CVE_ENC, NUM_DOC and creation stamps. CONT_DET
                                ' is filled only when the detail table has that column.
                                If vRows.Length > 0 Then
                                    For Each vRow As DataRow In vRows
                                        If IsDBNull(vRow.Item("CVE_BLOQ")) Then
                                            vRow.Item("CVE_BLOQ") = m_Book.Id
                                        End If
                                        If IsDBNull(vRow.Item("CVE_ENC")) Then
                                            vRow.Item("CVE_ENC") = cve_enc
                                        End If
                                        If IsDBNull(vRow.Item("NUM_DOC")) Then
                                            vRow.Item("NUM_DOC") = vNumdoc
                                        End If
                                        If IsDBNull(vRow.Item("FHA_ALTA")) Then
                                            vRow.Item("FHA_ALTA") = DateTime.Now()
                                        End If
                                        If IsDBNull(vRow.Item("USUARIO")) Then
                                            vRow.Item("USUARIO") = vUser
                                        End If
                                        If m_DetData.dtDocument.Columns.Contains("CONT_DET") Then
                                            If IsDBNull(vRow.Item("CONT_DET")) Then
                                                vRow.Item("CONT_DET") = 1
                                            End If
                                        End If

                                        ' Filling a null in an Unchanged row turns it into
                                        ' Modified, so such a row also gets ACTUALIZADO 0 and a
                                        ' change date. Rows added since the last load are in the
                                        ' Added state and skip this step.
                                        If vRow.RowState = DataRowState.Modified Then
                                            vRow("ACTUALIZADO") = 0
                                            vRow("FHA_CAMBIO") = Now
                                        End If
                                    Next
                                End If
                                ' The detail write result is stored but not compared, so Save goes
                                ' on to the relation and log steps whatever value it returns.
                                vResult = m_DetData.Update(False)
                                'Registro la relación entre el oficio y el libro de control
                                Try
                                    ' Any exception from these two relation calls is caught and
                                    ' dropped, so Save still logs and returns the document number.
                                    CLS_IDRELACIONAL.Save(m_Book.Id, vNumdoc)
                                    CLS_IDRELACIONAL.Update(m_Book.Id, vNumdoc, cve_enc)
                                Catch ex As Exception
                                    'Manejamos la excepcion hasta que se tenga el registro actualizado
                                End Try
                                'Se registra la bitácora
                                Dim Bitacora As New Welravia.BusinessLayer.CLS_Bitacora
                                ' Reads the ID from the global user, not from UserInfo.
                                Bitacora.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.eEdit,
                                                      String.Format("Book [{0}] Documento [{1}] guardado correctamente.",
                                                                    m_Book.Name, vNumdoc))
                                Return (vNumdoc)
                            Else
                                'Error el número de documento de encabezado es nulo
                                Throw New Exception("No pude obtener el numero de documento e identidad del registro de encabezado.")
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                Dim exMessage As String = String.Format("CLS_BOOK_DOCUMENT.Save: {0}", ex.Message)
                Console.WriteLine(exMessage)
                Throw New Exception(exMessage)
            End Try
        End Function

        ''' <summary>
        ''' Loads the source document through a second instance built for the import book. It then
        ''' empties this instance's header and detail tables and accepts changes, so they hold no
        ''' rows and no pending changes before copying. Both tables here must already have a
        ''' structure, or an exception is raised. Nothing is saved; the caller decides whether to
        ''' call Save afterwards.
        ''' </summary>
        Public Sub ImportDocument(ByVal ImportBookId As Integer, ByVal ImportDocument As Integer)
            Try
                Dim BookImport As CLS_Book_Document
                Dim Temp As New CLS_Book()
                BookImport = New CLS_Book_Document(Temp.GetBook(ImportBookId))
                BookImport.SetNumDocto(ImportDocument)
                If Not BookImport Is Nothing Then
                    If Not BookImport.dtEnc Is Nothing AndAlso BookImport.dtEnc.Rows.Count > 0 Then
                        'Rellenar la info de importación
                        If Not Me.dtEnc Is Nothing Then
                            Me.dtEnc.Clear()
                            Me.dtEnc.AcceptChanges()
                        Else
                            Throw New Exception("La tabla de encabezado no contiene estructura.")
                        End If
                        If Not Me.dtDet Is Nothing Then
                            Me.dtDet.Clear()
                            Me.dtDet.AcceptChanges()
                        Else
                            Throw New Exception("La tabla de detalle no contiene estructura.")
                        End If
                        Me.dtEnc.Rows.Add(Me.dtEnc.NewRow())
                        ' One new header row receives every non-reserved column of this table,
                        ' read by the same name from source row 0. The source must therefore have
                        ' each of those columns, or the indexer throws.
                        For Each vColumn As DataColumn In dtEnc.Columns
                            If Not isReservedName(vColumn.ColumnName) Then
                                Me.dtEnc.Rows(0).Item(vColumn.ColumnName) = BookImport.dtEnc.Rows(0).Item(vColumn.ColumnName)
                            End If
                        Next
                        'Rellenar el detalle
                        If Not BookImport.dtDet Is Nothing AndAlso BookImport.dtEnc.Rows.Count > 0 Then
                            Dim vNewRow As DataRow
                            ' Each source detail row becomes a new Added row here, copied column
                            ' by column under the same name rule as the header.
                            For Each vRow As DataRow In BookImport.dtDet.Rows
                                vNewRow = dtDet.NewRow()
                                For Each vColumn As DataColumn In dtDet.Columns
                                    If Not isReservedName(vColumn.ColumnName) Then
                                        vNewRow.Item(vColumn.ColumnName) = vRow.Item(vColumn.ColumnName)
                                    End If
                                Next
                                dtDet.Rows.Add(vNewRow)
                            Next
                        End If
                    Else
                        Throw New Exception("No existe ningun registro en encabezado a importar.")
                    End If
                Else
                    Throw New Exception("No recibí una referencia del documento a importar.")
                End If
            Catch ex As Exception
                Dim exMessage As String = "CLS_BOOK_DOCUMENT.ImportDocument: " & ex.Message
                Console.WriteLine(exMessage)
                Throw New Exception(exMessage)
            End Try
        End Sub

        ''' <summary>
        ''' Builds an instance for the destination book and adds one header row plus one row per
        ''' detail row of this document. Each row receives only non-reserved columns that exist in
        ''' both tables, so books whose tables differ copy just their shared fields. The result is
        ''' whatever the destination's Save returns. A destination id of 0 or less is rejected
        ''' before any lookup.
        ''' </summary>
        Public Function CopyDocumentTo(ByVal DestinationBook As Integer) As Integer
            Try
                Dim MoveBook As CLS_Book_Document
                If DestinationBook <= 0 Then
                    Throw New Exception("No ha especificado el id del book destino.")
                End If
                ' The destination's data objects get no document number before rows are added to
                ' them.
                MoveBook = New CLS_Book_Document(New CLS_Book().GetBook(DestinationBook))
                If Not Me.dtEnc Is Nothing AndAlso Me.dtEnc.Rows.Count > 0 Then
                    MoveBook.dtEnc.Rows.Add(MoveBook.dtEnc.NewRow())
                    For Each vColumn As DataColumn In MoveBook.dtEnc.Columns
                        If Not isReservedName(vColumn.ColumnName) AndAlso Me.dtEnc.Columns.Contains(vColumn.ColumnName) Then
                            MoveBook.dtEnc.Rows(0).Item(vColumn.ColumnName) = Me.dtEnc.Rows(0).Item(vColumn.ColumnName)
                        End If
                    Next
                    If Not Me.dtDet Is Nothing AndAlso Me.dtDet.Rows.Count > 0 Then
                        Dim vNewRow As DataRow
                        For Each vRow As DataRow In Me.dtDet.Rows
                            vNewRow = MoveBook.dtDet.NewRow()
                            For Each vColumn As DataColumn In MoveBook.dtDet.Columns
                                If Not isReservedName(vColumn.ColumnName) AndAlso Me.dtDet.Columns.Contains(vColumn.ColumnName) Then
                                    vNewRow.Item(vColumn.ColumnName) = vRow.Item(vColumn.ColumnName)
                                End If
                            Next
                            MoveBook.dtDet.Rows.Add(vNewRow)
                        Next
                    End If
                    ' A null NUM_DOC in the copied header makes Save treat the row as a new
                    ' document; a value copied into it is treated as an existing one.
                    Return MoveBook.Save()
                Else
                    Throw New Exception("No existe ningun registro en encabezado a importar.")
                End If
            Catch ex As Exception
                Dim exMessage As String = "CLS_BOOK_DOCUMENT.CopyDocumentTo: " & ex.Message
                Console.WriteLine(exMessage)
                Throw New Exception(exMessage)
            End Try
        End Function

        ''' <summary>
        ''' The source is deleted only after the copy returns without throwing, and Delete's own
        ''' result is discarded. The copy's result is returned as is.
        ''' </summary>
        Public Function MoveDocumentTo(ByVal DestinationBook As Integer) As Integer
            Dim Result As Integer = CopyDocumentTo(DestinationBook)
            Me.Delete()
            Return Result
        End Function

        ''' <summary>
        ''' Asks the data layer whether the header key is referenced from a help, using the header
        ''' table name. It returns False when the book has no header table, there is no header row,
        ''' or cve_enc is null, non-numeric or not positive, because the function then ends without
        ''' setting its result.
        ''' </summary>
        Public Function DocumentisUsedbyAnother() As Boolean
            Try
                If Not m_Book.HeaderTableName Is Nothing AndAlso Not m_Book.HeaderTableName.Trim() = "" Then
                    If Not Me.dtEnc Is Nothing AndAlso Me.dtEnc.Rows.Count > 0 Then
                        If Not IsDBNull(Me.dtEnc.Rows(0).Item("cve_enc")) AndAlso
                                IsNumeric(Me.dtEnc.Rows(0).Item("cve_enc")) AndAlso
                                CInt(Me.dtEnc.Rows(0).Item("cve_enc")) > 0 Then
                            Return DataLayer.CLS_IDRELACIONAL.DocumentisUsedinHelp(m_Book.HeaderTableName, CInt(Me.dtEnc.Rows(0).Item("cve_enc")))
                        End If
                    End If
                End If
            Catch ex As Exception
                Dim exMessage As String = "CLS_BOOK_DOCUMENT.DocumentisUsedbyAnother: " & ex.Message
                Console.WriteLine(exMessage)
                Throw New Exception(exMessage)
            End Try
        End Function

        ''' <summary>
        ''' Returns a table of FieldName/FieldValue pairs for the fields that depend on KeyField,
        ''' taken from the first row found in the help table bound to KeyField. It returns Nothing
        ''' when Fields is empty, KeyField is not a key with a binding table and binding field, or
        ''' the help has no table name. It returns an empty table when the query finds no rows.
        ''' </summary>
        Public Shared Function Binding(ByVal Fields As CLS_Template_Field_Collection,
                                       ByVal KeyField As CLS_Template_Fields, ByVal KeyValue As String,
                                       ByVal NumDocValue As Object) As DataTable
            Dim vFields As CLS_Template_Field_Collection
            ' Starts with one filter slot; ReDim Preserve below grows it to two while keeping the
            ' first filter.
            Dim vFilters As CLS_GENERAL_FILTER() = New CLS_GENERAL_FILTER(0) {}
            Dim vResult As DataTable = Nothing
            Dim vQueryResult As DataTable
            Dim vResultRow As DataRow
            Dim vHelp As New CLS_HELP()
            Dim vHelpDef As CLS_TabEstInfo

            If (Not Fields Is Nothing AndAlso Fields.Count > 0) Then
                If (Not KeyField Is Nothing AndAlso KeyField.BindingTable > 0 AndAlso KeyField.isKeyField) Then
                    If (Not KeyField.BindingField Is Nothing AndAlso Not KeyField.BindingField.Trim() = "") Then
                        vFields = BindingFields(Fields, KeyField)
                        If Not vFields Is Nothing AndAlso Fields.Count > 0 Then
                            vResult = New DataTable("BindingFields")
                            vResult.Columns.Add("FieldName", GetType(String))
                            vResult.Columns.Add("FieldValue", GetType(String))

                            vHelpDef = vHelp.GetHelp(KeyField.BindingTable)
                            If (Not String.IsNullOrEmpty(vHelpDef.TableName)) Then
                                ' When a numeric key field with a help id is bound to a help whose
                                ' first field is num_doc, the filter compares against the document
                                ' number instead of the typed key value. The comparisons ignore
                                ' case.
                                If (String.Compare(KeyField.FieldType, "NUMERO", True) = 0 And KeyField.HelpId > 0) And String.Compare(vHelpDef.Field1, "num_doc", True) = 0 Then
                                    vFilters(0) = New CLS_GENERAL_FILTER(CLS_GENERAL_FILTER.JoinFilterOperator.JoinFilter_AND, KeyField.BindingField,
                                                                         CLS_GENERAL_FILTER.Comparators.Comparator_Equals, NumDocValue)
                                Else
                                    vFilters(0) = New CLS_GENERAL_FILTER(CLS_GENERAL_FILTER.JoinFilterOperator.JoinFilter_AND, KeyField.BindingField,
                                                                         CLS_GENERAL_FILTER.Comparators.Comparator_Equals, KeyValue)

                                End If
                                ' A positive numeric NumDocValue such as 15 adds num_doc = 15.
                                ' Nothing, 0 or a non-numeric value adds num_doc <> "0" instead,
                                ' which matches any row whose number is not zero.
                                If Not NumDocValue Is Nothing AndAlso IsNumeric(NumDocValue) AndAlso
                                    NumDocValue > 0 Then
                                    ReDim Preserve vFilters(1)
                                    vFilters(1) = New CLS_GENERAL_FILTER(CLS_GENERAL_FILTER.JoinFilterOperator.JoinFilter_AND, "num_doc", CLS_GENERAL_FILTER.Comparators.Comparator_Equals, NumDocValue)
                                Else
                                    ReDim Preserve vFilters(1)
                                    vFilters(1) = New CLS_GENERAL_FILTER(CLS_GENERAL_FILTER.JoinFilterOperator.JoinFilter_AND, "num_doc", CLS_GENERAL_FILTER.Comparators.Comparator_Diferent, CStr(0))
                                End If
                                ' Both filters are joined with AND against the help table named by
                                ' the help definition.
                                vQueryResult = GetSimpleQueryTable(Nothing, vHelpDef.TableName, vFilters)
                                If Not vQueryResult Is Nothing AndAlso vQueryResult.Rows.Count > 0 Then
                                    For Each vRow As CLS_Template_Fields In vFields
                                        If Not vRow Is Nothing AndAlso vQueryResult.Columns.Contains(vRow.BindingField) Then
                                            vResultRow = vResult.NewRow()
                                            vResultRow("fieldname") = vRow.FieldName
                                            ' Only row 0 of the query is used. A null in the bound
                                            ' column makes CStr throw, which is not caught here.
                                            vResultRow("fieldvalue") = CStr(vQueryResult.Rows(0)(vRow.BindingField)).Trim
                                            vResult.Rows.Add(vResultRow)
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            Return vResult
        End Function

        ''' <summary>
        ''' Collects the fields that follow KeyField, meaning a greater TabIndex, and whose binding
        ''' table resolves to the same table name, compared case-insensitively. The scan runs in
        ''' collection order and stops at the first such field that is itself a key. For example,
        ''' with the key at index 2 on table T, fields 3 on T, 4 on U, 5 as a key on T and 6 on T
        ''' give only field 3. The result is Nothing for empty input and an empty collection when
        ''' the key's table name is blank.
        ''' </summary>
        Private Shared Function BindingFields(ByVal Fields As CLS_Template_Field_Collection,
                                       ByVal KeyField As CLS_Template_Fields) As CLS_Template_Field_Collection
            Dim vIsFound As Boolean = False
            Dim vResult As CLS_Template_Field_Collection = Nothing
            If Not Fields Is Nothing AndAlso Fields.Count > 0 AndAlso Not KeyField Is Nothing Then
                Dim vTabEst As New CLS_TAB_EST()
                Dim vTabEstDef As CLS_TabEstInfo
                Dim vCurrentTable As String
                Dim vTableName As String
                vResult = New CLS_Template_Field_Collection()
                vTabEstDef = vTabEst.GetTab_Est(KeyField.BindingTable)
                If Not String.IsNullOrEmpty(vTabEstDef.TableName) Then
                    vCurrentTable = vTabEstDef.TableName
                    For Each vRow As CLS_Template_Fields In Fields
                        If Not vRow Is Nothing AndAlso vRow.TabIndex > KeyField.TabIndex AndAlso vRow.BindingTable > 0 Then
                            vTabEstDef = vTabEst.GetTab_Est(vRow.BindingTable)
                            If Not String.IsNullOrEmpty(vTabEstDef.TableName) Then
                                vTableName = vTabEstDef.TableName
                                If String.Compare(vCurrentTable, vTableName, True) = 0 Then
                                    If Not vRow.isKeyField Then
                                        vResult.Add(vRow)
                                    Else
                                        Exit For
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If
            End If
            Return (vResult)
        End Function

#End Region

    End Class
End Namespace
