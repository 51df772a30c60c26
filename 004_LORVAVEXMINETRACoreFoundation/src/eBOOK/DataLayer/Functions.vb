Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer

Namespace eBOOK.DataLayer
    ''' <summary>
    ''' Reads and writes the rows of a book. A book is registered in dbCONF_BLOQ (its next folio is
    ''' FOL_ACT) and dbMAESTRA (its header and detail tables). A row's NUM_DOC is the folio it got
    ''' when inserted; a deleted row keeps a negative NUM_DOC.
    ''' </summary>
    Public Module Functions

        ''' <summary>
        ''' The fixed columns every header and detail table starts with (CLS_MAESTRA.sqlEncCreateFields
        ''' and sqlDetCreateFields). A template field may not take one of these names.
        ''' </summary>
        Public ReadOnly ReservedNames As String() = {"CVE_ENC", "CVE_BLOQ", "NUM_DOC", "FHA_ALTA", "FHA_CAMBIO", "USUARIO", "ULTIMOUSR",
                                                      "ACTUALIZADO", "NUMDOCPADRE", "BLQPADRE", "CONT_ENC", "IDDET", "CONT_DET"}

        Public Function isReservedName(ByVal FieldName As String) As Boolean
            Return ReservedNames.Contains(If(FieldName, "").Trim.ToUpper)
        End Function

        Private Function DefaultConnection(ByVal ConnectionString As String) As String
            If Not String.IsNullOrEmpty(ConnectionString) Then Return ConnectionString
            Return [GLOBAL].CONFIG.SystemConnectionString
        End Function

        Public Function GetHeaderTableName(ByVal BookName As String, Optional ByVal ConnectionString As String = Nothing) As String
            Return New CLS_MAESTRA With {.ConnectionString = DefaultConnection(ConnectionString)}.GetHeaderTableName(BookName)
        End Function

        Public Function GetHeaderTableName(ByVal BookId As Integer, Optional ByVal ConnectionString As String = Nothing) As String
            Return New CLS_MAESTRA With {.ConnectionString = DefaultConnection(ConnectionString)}.GetHeaderTableName(BookId)
        End Function

        ''' <summary>
        ''' Same as GetHeaderTableName(BookId), read inside the caller's transaction.
        ''' </summary>
        Public Function GetHeaderTableName(ByVal BookId As Integer, ByVal Transaction As CLS_SqlCommandWithTransaction) As String
            Dim Result As Object = Transaction.ExecuteScalar(String.Format("select tab_enc from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.estatus = 'A' and b.cve_bloq = {0};", BookId))
            Return If(Result Is Nothing OrElse IsDBNull(Result), "", Result.ToString())
        End Function

        Public Function GetDetailTableName(ByVal BookName As String, Optional ByVal ConnectionString As String = Nothing) As String
            Return New CLS_MAESTRA With {.ConnectionString = DefaultConnection(ConnectionString)}.GetDetailTableName(BookName)
        End Function

        Public Function GetDetailTableName(ByVal BookId As Integer, Optional ByVal ConnectionString As String = Nothing) As String
            Return New CLS_MAESTRA With {.ConnectionString = DefaultConnection(ConnectionString)}.GetDetailTableName(BookId)
        End Function

        ''' <summary>
        ''' The columns of a table, with no rows.
        ''' </summary>
        Public Function getTableSchema(ByVal TableName As String, Optional ByVal ConnectionString As String = Nothing) As DataTable
            Return SqlHelper.ExecuteDatatable(String.Format("select * from [{0}] where 1 = 0", TableName.Replace("]", "]]")), DefaultConnection(ConnectionString))
        End Function

        ''' <summary>
        ''' Selects the given columns (all when Fields is empty) of a table, filtered by a where text.
        ''' </summary>
        Public Function GetSimpleQueryTable(ByVal Fields As String(), ByVal TableName As String, ByVal FilterString As String, Optional ByVal ConnectionString As String = Nothing) As DataTable
            Dim Columns As String = If(Fields Is Nothing OrElse Fields.Length = 0, "*", String.Join(", ", Fields))
            Dim Sql As String = String.Format("select {0} from {1}{2}", Columns, TableName, If(String.IsNullOrWhiteSpace(FilterString), "", " where " & FilterString))
            Return SqlHelper.ExecuteDatatable(Sql, DefaultConnection(ConnectionString))
        End Function

        Public Function GetSimpleQueryTable(ByVal Fields As String(), ByVal TableName As String, ByVal Filters As CLS_GENERAL_FILTER(), Optional ByVal ConnectionString As String = Nothing) As DataTable
            Return GetSimpleQueryTable(Fields, TableName, CLS_GENERAL_FILTER.SQLFilterString(Filters), ConnectionString)
        End Function

        ''' <summary>
        ''' Adds a row to a book (named or by id) and returns its NUM_DOC, the book's current folio,
        ''' which moves on by one. Each list of DetailValues becomes one detail row of the document.
        ''' </summary>
        Public Function InsertinBook(ByVal Book As Object, ByVal HeaderValues As List(Of CLS_FieldValues), Optional ByVal DetailValues As List(Of List(Of CLS_FieldValues)) = Nothing, Optional ByVal ConnectionString As String = Nothing) As Integer
            Using cn As New SqlConnection(DefaultConnection(ConnectionString))
                cn.Open()
                Using tr As SqlTransaction = cn.BeginTransaction()
                    Dim Tables As Object() = GetBookTables(Book, cn, tr)
                    Dim BookId As Integer = Tables(0)
                    Dim Cmd As SqlCommand = NewCommand("update dbCONF_BLOQ set FOL_ACT = FOL_ACT + 1 where CVE_BLOQ = @CVE_BLOQ; select FOL_ACT - 1 from dbCONF_BLOQ where CVE_BLOQ = @CVE_BLOQ", cn, tr)
                    Cmd.Parameters.AddWithValue("@CVE_BLOQ", BookId)
                    Dim NumDoc As Integer = CInt(Cmd.ExecuteScalar())

                    Dim CveEnc As Object = InsertRow(Tables(1), "CVE_BLOQ, NUM_DOC, USUARIO, NUMDOCPADRE, BLQPADRE, CONT_ENC", "@CVE_BLOQ, @NUM_DOC, @USUARIO, 0, 0, 1", HeaderValues, BookId, NumDoc, Nothing, cn, tr)
                    InsertDetail(Tables(2), DetailValues, BookId, NumDoc, CveEnc, cn, tr)
                    tr.Commit()
                    Return NumDoc
                End Using
            End Using
        End Function

        ''' <summary>
        ''' Writes the given header values over the row whose NUM_DOC is the absolute value of Id and,
        ''' when DetailValues is given, replaces its detail rows. A num_doc field in the values is
        ''' written to the row and its detail rows (a negative one deletes it). Returns the NUM_DOC
        ''' found, or 0 when no such row exists.
        ''' </summary>
        Public Function UpdateinBook(ByVal Book As Object, ByVal HeaderValues As List(Of CLS_FieldValues), Optional ByVal DetailValues As List(Of List(Of CLS_FieldValues)) = Nothing, Optional ByVal Id As Long = 0, Optional ByVal ConnectionString As String = Nothing) As Integer
            Using cn As New SqlConnection(DefaultConnection(ConnectionString))
                cn.Open()
                Using tr As SqlTransaction = cn.BeginTransaction()
                    Dim Tables As Object() = GetBookTables(Book, cn, tr)
                    Dim NumDocField As CLS_FieldValues = If(HeaderValues, New List(Of CLS_FieldValues)).FirstOrDefault(Function(f) If(f.FieldName, "").Trim.ToUpper = "NUM_DOC")
                    Dim NumDoc As Long = If(NumDocField Is Nothing, Math.Abs(Id), CLng(NumDocField.FieldValue))
                    Dim Sets As New List(Of String) From {"FHA_CAMBIO = getdate()", "ULTIMOUSR = @USUARIO", "NUM_DOC = @NEW_NUM_DOC"}
                    Dim Cmd As SqlCommand = NewCommand("", cn, tr)
                    AddValues(Cmd, HeaderValues, Nothing, Sets)
                    Cmd.CommandText = String.Format("{2}update [{0}] set {1} where NUM_DOC = @NUM_DOC; select @@ROWCOUNT", Tables(1), String.Join(", ", Sets),
                                                    If(String.IsNullOrEmpty(Tables(2)), "", String.Format("update [{0}] set NUM_DOC = @NEW_NUM_DOC where NUM_DOC = @NUM_DOC; ", Tables(2))))
                    Cmd.Parameters.AddWithValue("@NUM_DOC", Math.Abs(Id))
                    Cmd.Parameters.AddWithValue("@NEW_NUM_DOC", NumDoc)
                    Cmd.Parameters.AddWithValue("@USUARIO", UserInitials())
                    If CInt(Cmd.ExecuteScalar()) = 0 Then Return 0

                    If DetailValues IsNot Nothing AndAlso Not String.IsNullOrEmpty(Tables(2)) Then
                        Cmd = NewCommand(String.Format("delete from [{0}] where NUM_DOC = @NUM_DOC; select CVE_ENC from [{1}] where NUM_DOC = @NUM_DOC", Tables(2), Tables(1)), cn, tr)
                        Cmd.Parameters.AddWithValue("@NUM_DOC", NumDoc)
                        InsertDetail(Tables(2), DetailValues, Tables(0), NumDoc, Cmd.ExecuteScalar(), cn, tr)
                    End If
                    tr.Commit()
                    Return CInt(Math.Abs(Id))
                End Using
            End Using
        End Function

        ''' <summary>
        ''' Book id, header table and detail table of an active book given by name or by id.
        ''' </summary>
        Private Function GetBookTables(ByVal Book As Object, ByVal cn As SqlConnection, ByVal tr As SqlTransaction) As Object()
            Dim Cmd As SqlCommand = NewCommand("select b.CVE_BLOQ, m.TAB_ENC, m.TAB_DET from dbMAESTRA m inner join dbCONF_BLOQ b on m.CVE_BLOQ = b.CVE_BLOQ where b.ESTATUS = 'A' and " &
                                               If(TypeOf Book Is String, "b.DES_BLOQ = @BOOK", "b.CVE_BLOQ = @BOOK"), cn, tr)
            Cmd.Parameters.AddWithValue("@BOOK", Book)
            Using dr As SqlDataReader = Cmd.ExecuteReader()
                If Not dr.Read() Then Throw New Exception(String.Format("No encontré el book {0}.", Book))
                Return New Object() {CInt(dr(0)), dr(1).ToString.Trim, dr(2).ToString.Trim}
            End Using
        End Function

        Private Sub InsertDetail(ByVal DetailTable As String, ByVal DetailValues As List(Of List(Of CLS_FieldValues)), ByVal BookId As Integer, ByVal NumDoc As Long, ByVal CveEnc As Object, ByVal cn As SqlConnection, ByVal tr As SqlTransaction)
            If DetailValues Is Nothing OrElse String.IsNullOrEmpty(DetailTable) Then Exit Sub
            Dim Row As Integer = 0
            For Each Values As List(Of CLS_FieldValues) In DetailValues
                Row += 1
                InsertRow(DetailTable, "CVE_BLOQ, NUM_DOC, USUARIO, CVE_ENC, CONT_DET", "@CVE_BLOQ, @NUM_DOC, @USUARIO, @CVE_ENC, " & Row, Values, BookId, NumDoc, CveEnc, cn, tr)
            Next
        End Sub

        Private Function InsertRow(ByVal Table As String, ByVal FixedColumns As String, ByVal FixedValues As String, ByVal Values As List(Of CLS_FieldValues), ByVal BookId As Integer, ByVal NumDoc As Long, ByVal CveEnc As Object, ByVal cn As SqlConnection, ByVal tr As SqlTransaction) As Object
            Dim Columns As New List(Of String)
            Dim Cmd As SqlCommand = NewCommand("", cn, tr)
            AddValues(Cmd, Values, Columns, Nothing)
            Cmd.CommandText = String.Format("insert into [{0}] ({1}{2}) values ({3}{4}); select SCOPE_IDENTITY()", Table, FixedColumns,
                                            String.Concat(Columns.Select(Function(c) ", [" & c & "]")), FixedValues,
                                            String.Concat(Enumerable.Range(0, Columns.Count).Select(Function(i) ", @P" & i)))
            Cmd.Parameters.AddWithValue("@CVE_BLOQ", BookId)
            Cmd.Parameters.AddWithValue("@NUM_DOC", NumDoc)
            Cmd.Parameters.AddWithValue("@USUARIO", UserInitials())
            Cmd.Parameters.AddWithValue("@CVE_ENC", If(CveEnc, DBNull.Value))
            Return Cmd.ExecuteScalar()
        End Function

        ''' <summary>
        ''' Adds one parameter @Pn for each value, converted after its field type. An empty number or
        ''' date, or the unset date, is stored as NULL. Column names go to Columns, or "[name] = @Pn" to Sets.
        ''' </summary>
        Private Sub AddValues(ByVal Cmd As SqlCommand, ByVal Values As List(Of CLS_FieldValues), ByVal Columns As List(Of String), ByVal Sets As List(Of String))
            If Values Is Nothing Then Exit Sub
            Dim Index As Integer = 0
            For Each Field As CLS_FieldValues In Values
                If isReservedName(Field.FieldName) Then Continue For
                Dim Value As Object = Field.FieldValue
                Select Case Field.FieldType
                    Case ModEnums.FieldType.Numero
                        Value = If(String.IsNullOrWhiteSpace(Field.FieldValue), DBNull.Value, CObj(CDbl(Field.FieldValue)))
                    Case ModEnums.FieldType.Fecha
                        Value = If(String.IsNullOrWhiteSpace(Field.FieldValue) OrElse CDate(Field.FieldValue) = Date.MinValue, DBNull.Value, CObj(CDate(Field.FieldValue)))
                    Case ModEnums.FieldType.SiNo
                        Value = If(String.IsNullOrWhiteSpace(Field.FieldValue), DBNull.Value, CObj(CBool(Field.FieldValue)))
                    Case Else
                        Value = If(Field.FieldValue, CObj(DBNull.Value))
                End Select
                Cmd.Parameters.AddWithValue("@P" & Index, Value)
                If Columns IsNot Nothing Then Columns.Add(Field.FieldName)
                If Sets IsNot Nothing Then Sets.Add(String.Format("[{0}] = @P{1}", Field.FieldName, Index))
                Index += 1
            Next
        End Sub

        Private Function NewCommand(ByVal Sql As String, ByVal cn As SqlConnection, ByVal tr As SqlTransaction) As SqlCommand
            Return New SqlCommand(Sql, cn, tr)
        End Function

        Private Function UserInitials() As String
            If [GLOBAL].gUsuario Is Nothing Then Return ""
            Return [GLOBAL].gUsuario.Iniciales
        End Function

    End Module
End Namespace
