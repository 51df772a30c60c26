' Reads and writes rows of dbTAB_EST over ADO.NET, opening a separate connection from
' ConnectionString for each call. Reads go through QueryTabEst into a DataTable, and
' GetTab_Est(Row) maps each row into a CLS_TabEstInfo. Inserts and updates bind every field of the
' entity in ExecuteTabEst and return one scalar through RunTabEst. GetBindingId combines a lookup
' with an insert: it finds, or creates, the help that lists a given field of a book's header
' table. No method here removes rows.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer

Namespace eBook
    ''' <summary>
    ''' The data-layer side of a help (dbTAB_EST), as the eBook data and business layers use it:
    ''' the help as a CLS_TabEstInfo, and the help that binds a field of a book, which lists that
    ''' book's header table. Deleting marks ESTATUS 'D'.
    ''' </summary>
    Partial Public Class CLS_TAB_EST

        Private m_ConnectionString As String

        ''' <summary>
        ''' The book database, as for the rest of this class, unless set.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                ' Falls back only when no value was set and CONFIG exists. Otherwise it returns
                ' the stored value, which may be Nothing or empty and is then handed to
                ' SqlConnection as it is.
                If String.IsNullOrEmpty(m_ConnectionString) AndAlso [GLOBAL].CONFIG IsNot Nothing Then Return [GLOBAL].CONFIG.CONN_STRING_BOOK
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' The help with this TAB_ID; an empty entity when there is none.
        ''' </summary>
        Public Function GetTab_Est(ByVal Id As Integer) As CLS_TabEstInfo
            ' The id travels as the single parameter that QueryTabEst supports.
            Dim dt As DataTable = QueryTabEst("select * from dbTAB_EST where TAB_ID = @ID", "@ID", Id)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then Return GetTab_Est(dt.Rows(0))
            ' Status Inactive marks the not-found case, so callers can test the status instead of
            ' checking Id for 0.
            Return New CLS_TabEstInfo With {.Status = CLS_TabEstInfo.eStatus.Inactive}
        End Function

        Public Function GetTab_Est(ByVal Row As DataRow) As CLS_TabEstInfo
            Dim Info As New CLS_TabEstInfo
            With Info
                ' TAB_ID is read with CInt, so the row must carry it. The text columns are
                ' trimmed, and a NULL text column becomes "" because DBNull.ToString is empty.
                .Id = CInt(Row("TAB_ID"))
                .Code = Row("CLAVE").ToString.Trim
                .Description = Row("DESCRIP").ToString.Trim
                .TableName = Row("TABNOM").ToString.Trim
                .Field1 = Row("CAMPO1").ToString.Trim
                .Field2 = Row("CAMPO2").ToString.Trim
                .Field3 = Row("CAMPO3").ToString.Trim
                .Field4 = Row("CAMPO4").ToString.Trim
                .Header1 = Row("HEADER1").ToString.Trim
                .Header2 = Row("HEADER2").ToString.Trim
                .Header3 = Row("HEADER3").ToString.Trim
                .Header4 = Row("HEADER4").ToString.Trim
                ' A NULL BLQMULTI leaves MultipleBookId at its default.
                If Not IsDBNull(Row("BLQMULTI")) Then .MultipleBookId = CInt(Row("BLQMULTI"))
                ' Only 'D', in any case and after trimming, means Inactive; NULL, '', 'A' and
                ' every other status read as Active.
                .Status = If(Row("ESTATUS").ToString.Trim.ToUpper = "D", CLS_TabEstInfo.eStatus.Inactive, CLS_TabEstInfo.eStatus.Active)
            End With
            Return Info
        End Function

        ''' <summary>
        ''' TAB_ID of the active help with this description, or 0.
        ''' </summary>
        Public Function GetTab_Est_(ByVal HelpName As String) As Integer
            ' A null name is searched as "", and ISNULL treats a NULL status as active, matching
            ' GetTab_Est(Row). With duplicate descriptions the first row returned wins, in no
            ' defined order.
            Dim dt As DataTable = QueryTabEst("select TAB_ID from dbTAB_EST where DESCRIP = @NAME and ISNULL(ESTATUS, 'A') <> 'D'", "@NAME", If(HelpName, "").Trim)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then Return CInt(dt.Rows(0)(0))
            Return 0
        End Function

        Public Function Insert(ByVal Help As CLS_TabEstInfo) As Integer
            ' ESTATUS is always written as 'A'. SCOPE_IDENTITY returns the new TAB_ID as a
            ' decimal, which CInt converts.
            Return CInt(ExecuteTabEst("insert into dbTAB_EST (CLAVE, DESCRIP, TABNOM, CAMPO1, CAMPO2, CAMPO3, CAMPO4, HEADER1, HEADER2, HEADER3, HEADER4, BLQMULTI, ESTATUS) " &
                                "values (@CLAVE, @DESCRIP, @TABNOM, @CAMPO1, @CAMPO2, @CAMPO3, @CAMPO4, @HEADER1, @HEADER2, @HEADER3, @HEADER4, @BLQMULTI, 'A'); select SCOPE_IDENTITY()", Help))
        End Function

        ''' <summary>
        ''' Rewrites the help with Help.Id; returns the number of rows changed.
        ''' </summary>
        Public Function Update(ByVal Help As CLS_TabEstInfo) As Integer
            ' ESTATUS is not in the set list, so updating a deleted help leaves it deleted.
            ' @@ROWCOUNT gives 0 when no row has Help.Id.
            Return CInt(ExecuteTabEst("update dbTAB_EST set CLAVE = @CLAVE, DESCRIP = @DESCRIP, TABNOM = @TABNOM, CAMPO1 = @CAMPO1, CAMPO2 = @CAMPO2, CAMPO3 = @CAMPO3, CAMPO4 = @CAMPO4, " &
                                "HEADER1 = @HEADER1, HEADER2 = @HEADER2, HEADER3 = @HEADER3, HEADER4 = @HEADER4, BLQMULTI = @BLQMULTI where TAB_ID = @ID; select @@ROWCOUNT", Help))
        End Function

        Public Function DeleteLogic(ByVal Id As Integer) As Integer
            ' The row stays in the table, and the result is 1 when the id exists and 0 otherwise.
            ' The statement runs through QueryTabEst's Fill, whose result set is the @@ROWCOUNT
            ' select.
            Dim dt As DataTable = QueryTabEst("update dbTAB_EST set ESTATUS = 'D' where TAB_ID = @ID; select @@ROWCOUNT", "@ID", Id)
            Return CInt(dt.Rows(0)(0))
        End Function

        ''' <summary>
        ''' The help that binds a field of a book: the one listing FieldName of the book's header
        ''' table. It is created, described by FieldDescription, when there is none yet.
        ''' </summary>
        Public Function GetBindingId(ByVal BookName As String, ByVal FieldName As String, ByVal FieldDescription As String) As Integer
            ' CLS_MAESTRA gets the same connection string, so the book lookup and the help lookup
            ' read the same database.
            Dim Maestra As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
            Dim TableName As String = Maestra.GetHeaderTableName(BookName)
            ' Fails before anything is inserted when the book has no header table.
            If String.IsNullOrEmpty(TableName) Then Throw New Exception(String.Format("CLS_TAB_EST.GetBindingId: No encontré el book {0}.", BookName))

            ' Matched on table and first field only. A deleted help does not count, so a new one
            ' is created alongside it.
            Dim Cmd As New SqlCommand("select TAB_ID from dbTAB_EST where TABNOM = @TABNOM and CAMPO1 = @CAMPO1 and ISNULL(ESTATUS, 'A') <> 'D'")
            Cmd.Parameters.AddWithValue("@TABNOM", TableName)
            Cmd.Parameters.AddWithValue("@CAMPO1", FieldName)
            Dim Found As Object = RunTabEst(Cmd)
            ' ExecuteScalar yields Nothing when no row matches; both that case and DBNull fall
            ' through to the insert.
            If Found IsNot Nothing AndAlso Not IsDBNull(Found) Then Return CInt(Found)

            ' Example: if GetBookIdbyTableName returns 12, the new help gets the code AF4-12. It
            ' lists only FieldName, with FieldDescription as both its description and its first
            ' header.
            Return Insert(New CLS_TabEstInfo With {.Code = String.Format("AF4-{0}", Maestra.GetBookIdbyTableName(TableName)),
                                                   .Description = FieldDescription, .TableName = TableName,
                                                   .Field1 = FieldName, .Header1 = FieldDescription})
        End Function

        Private Function QueryTabEst(ByVal Sql As String, ByVal Name As String, ByVal Value As Object) As DataTable
            Using cn As New SqlConnection(ConnectionString)
                ' The adapter opens and closes the connection itself during Fill, and Using
                ' disposes it afterwards, even if Fill throws.
                Dim da As New SqlDataAdapter(Sql, cn)
                da.SelectCommand.Parameters.AddWithValue(Name, Value)
                Dim dt As New DataTable
                da.Fill(dt)
                Return dt
            End Using
        End Function

        Private Function ExecuteTabEst(ByVal Sql As String, ByVal Help As CLS_TabEstInfo) As Object
            ' Binds every field of the entity under fixed names, so one method serves both the
            ' insert and the update text. Null strings are sent as "" and never as NULL, and
            ' MultipleBookId is sent as given.
            Dim Cmd As New SqlCommand(Sql)
            With Cmd.Parameters
                .AddWithValue("@ID", Help.Id)
                .AddWithValue("@CLAVE", If(Help.Code, ""))
                .AddWithValue("@DESCRIP", If(Help.Description, ""))
                .AddWithValue("@TABNOM", If(Help.TableName, ""))
                .AddWithValue("@CAMPO1", If(Help.Field1, ""))
                .AddWithValue("@CAMPO2", If(Help.Field2, ""))
                .AddWithValue("@CAMPO3", If(Help.Field3, ""))
                .AddWithValue("@CAMPO4", If(Help.Field4, ""))
                .AddWithValue("@HEADER1", If(Help.Header1, ""))
                .AddWithValue("@HEADER2", If(Help.Header2, ""))
                .AddWithValue("@HEADER3", If(Help.Header3, ""))
                .AddWithValue("@HEADER4", If(Help.Header4, ""))
                .AddWithValue("@BLQMULTI", Help.MultipleBookId)
            End With
            Return RunTabEst(Cmd)
        End Function

        Private Function RunTabEst(ByVal Cmd As SqlCommand) As Object
            ' Opens a new connection for each call and attaches it to a command built without one.
            ' The scalar is the first column of the first row, or Nothing when there are no rows.
            Using cn As New SqlConnection(ConnectionString)
                cn.Open()
                Cmd.Connection = cn
                Return Cmd.ExecuteScalar()
            End Using
        End Function

    End Class
End Namespace
