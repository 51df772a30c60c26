' Loads the rows of one book's header table, and optionally its detail table, into DataTables for
' editing, then writes the changes back with audit stamps. Constructors resolve a connection
' string and a book id, then call GetHeaderTable, or GetBookDataSet when details are requested;
' these build the adapters whose generated write commands Update later reuses. When
' SqlHelper.CHKConnections is set, reads and writes run on the shared connection and transaction
' it supplies, and nothing is committed here. Otherwise Update opens its own connection and
' transaction and commits or rolls back itself. Detail rows are tied to headers through generated
' guid columns and the "Details" relation, which UpdateDetails depends on.
Imports System.Data.SqlClient
Imports System.Text
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBOOK.DataLayer.Datasets

    Public Class CLS_BookDataset

        ''' <summary>
        ''' Header adapter. GetHeaderTable builds its insert, update and delete commands once, and
        ''' FillTable and both Update overloads reuse them.
        ''' </summary>
        Private daBook As SqlDataAdapter
        ''' <summary>
        ''' Detail adapter, set only by GetDetailsTable, which is reached only through the
        ''' constructor whose LoadDetails argument is True.
        ''' </summary>
        Private daBookDet As SqlDataAdapter


        'DEFINICIÓN DE VARIABLES
        Public Property HeaderTable() As DataTable
        Public Property TableName() As String
        Public Property ConnectionString() As String
        Public Property DetailsTable() As DataTable
        Public Property TableNameDet() As String

        ''' <summary>
        ''' Created only when details are loaded; it holds both tables and the "Details" relation
        ''' between them.
        ''' </summary>
        Public Property BookDataSet() As DataSet

        'CONSTRUCTORES
        Public Sub New(ByVal BookId As Integer)
            GetConnectionString()
            GetHeaderTable(BookId, "", "")
        End Sub
        Public Sub New(ByVal BookId As Integer, ByVal DesiredFilter As String)
            GetConnectionString()
            GetHeaderTable(BookId, DesiredFilter, "")
        End Sub
        ''' <summary>
        ''' The only constructor that can load details; with LoadDetails False it loads the header
        ''' table just as the three-argument id overload does.
        ''' </summary>
        Public Sub New(ByVal BookId As Integer, ByVal DesiredFilter As String, ByVal OrderString As String, ByVal LoadDetails As Boolean)
            GetConnectionString()
            If LoadDetails Then GetBookDataSet(BookId, DesiredFilter, OrderString) Else GetHeaderTable(BookId, DesiredFilter, OrderString)
        End Sub

        ''' <summary>
        ''' Uses pConnectionString exactly as given, without the CONFIG fallback that
        ''' GetConnectionString applies.
        ''' </summary>
        Public Sub New(ByVal pConnectionString As String, ByVal BookId As Integer, ByVal DesiredFilter As String)
            ConnectionString = pConnectionString
            GetHeaderTable(BookId, DesiredFilter, "")
        End Sub
        Public Sub New(ByVal BookName As String)
            GetConnectionString()
            Dim cls As New CLS_Conf_Bloq
            Dim BookId As Integer = cls.GetBookId(BookName)
            GetHeaderTable(BookId, "", "")
        End Sub
        Public Sub New(ByVal BookName As String, ByVal DesiredFilter As String)
            GetConnectionString()
            Dim cls As New CLS_Conf_Bloq
            Dim BookId As Integer = cls.GetBookId(BookName)
            GetHeaderTable(BookId, DesiredFilter, "")
        End Sub
        Public Sub New(ByVal BookId As Integer, ByVal DesiredFilter As String, ByVal OrderString As String)
            GetConnectionString()
            GetHeaderTable(BookId, DesiredFilter, OrderString)
        End Sub
        Public Sub New(ByVal BookName As String, ByVal DesiredFilter As String, ByVal OrderString As String)
            GetConnectionString()
            Dim cls As New CLS_Conf_Bloq
            Dim BookId As Integer = cls.GetBookId(BookName)
            GetHeaderTable(BookId, DesiredFilter, OrderString)
        End Sub
        ''' <summary>
        ''' ConnectionString is set first, so GetConnectionString keeps it and falls back to CONFIG
        ''' only when the argument is Nothing or blank.
        ''' </summary>
        Public Sub New(ByVal BookId As Integer, ByVal DesiredFilter As String, ByVal OrderString As String, ByVal pConnectionString As String)
            ConnectionString = pConnectionString
            GetConnectionString()
            GetHeaderTable(BookId, DesiredFilter, OrderString)
        End Sub
        Public Sub New(ByVal BookName As String, ByVal DesiredFilter As String, ByVal OrderString As String, ByVal pConnectionString As String)
            ConnectionString = pConnectionString
            GetConnectionString()
            ' The book id lookup is given the caller's connection string rather than the system
            ' one.
            Dim clsConf As New CLS_Conf_Bloq(pConnectionString)
            Dim BookId As Integer = clsConf.GetBookId(BookName, pConnectionString)
            GetHeaderTable(BookId, DesiredFilter, OrderString)
        End Sub
        ''' <summary>
        ''' The caller's transaction is handed to the book id lookup, and the header load runs on
        ''' that same transaction.
        ''' </summary>
        Public Sub New(ByVal BookName As String, ByVal DesiredFilter As String, Transaction As CLS_SqlCommandWithTransaction)
            GetConnectionString()
            Dim clsConf As New CLS_Conf_Bloq With {.Transaction = Transaction}
            Dim BookId = clsConf.GetBookId(BookName)
            GetHeaderTable(BookId, DesiredFilter, "", Transaction)
        End Sub

        Private Sub GetConnectionString()

            ' A string made only of spaces counts as missing, just like Nothing or an empty
            ' string.
            If ConnectionString Is Nothing OrElse ConnectionString.Trim = String.Empty Then
                'ObtenerConfiguración del Sistema
                ConnectionString = CONFIG.SystemConnectionString
            End If
        End Sub

        ''' <summary>
        ''' Builds the header select, its adapter and its write commands, then fills HeaderTable and
        ''' sets column defaults for rows added later.
        ''' </summary>
        Private Sub GetHeaderTable(ByVal BookId As Integer, ByVal Filter As String, ByVal OrderString As String)
            Try
                'Recuperamos el nombre de la tabla Header
                TableName = GetHeaderTableName(BookId, ConnectionString)

                Dim sql As New StringBuilder
                sql.AppendFormat("select * from {0} ", TableName)
                ' Filter and OrderString are pasted into the SQL verbatim, so they must be valid
                ' SQL fragments; e.g. Filter "cve_enc = 5" and OrderString "num_doc" give "select
                ' * from T where cve_enc = 5 and num_doc > 0 order by num_doc;", and when both are
                ' empty only "where num_doc > 0" remains.
                sql.AppendFormat("where {0}", IIf(Not String.IsNullOrEmpty(Filter), String.Format("{0} and ", Filter), ""))
                sql.Append("num_doc > 0")
                If Not String.IsNullOrEmpty(OrderString) Then sql.Append(String.Format(" order by {0};", OrderString))

                ' With shared connections active, the select runs on the shared connection and
                ' transaction; otherwise the adapter opens and closes its own connection around
                ' each Fill.
                If SqlHelper.CHKConnections IsNot Nothing Then

                    Dim tpl As Tuple(Of SqlConnection, SqlTransaction) = SqlHelper.GetCHKConnections(ConnectionString)
                    Dim cmdBook As New SqlCommand(sql.ToString, tpl.Item1, tpl.Item2)
                    daBook = New SqlDataAdapter(cmdBook)

                Else

                    daBook = New SqlDataAdapter(sql.ToString, ConnectionString)

                End If


                ' The builder derives the write commands from the single-table select, with
                ' brackets quoting identifiers, and True makes parameter names follow column
                ' names. The commands are stored on the adapter explicitly, so later Update calls
                ' use these stored commands rather than the builder.
                Using cb As New SqlCommandBuilder(daBook)
                    cb.QuotePrefix = "["
                    cb.QuoteSuffix = "]"
                    ' The string "99" converts to a 99-second timeout; only the select and insert
                    ' commands receive it.
                    daBook.SelectCommand.CommandTimeout = "99"
                    daBook.InsertCommand = CLS_BookDataAdapter.GetBookInsertCommand(cb.GetInsertCommand(True))
                    daBook.InsertCommand.CommandTimeout = "99"
                    daBook.DeleteCommand = CLS_BookDataAdapter.GetBookDeleteCommand(TableName, cb.GetDeleteCommand(True))
                    daBook.UpdateCommand = CLS_BookDataAdapter.GetBookUpdateCommand(cb.GetUpdateCommand(True))

                    HeaderTable = New DataTable("Header")
                    daBook.Fill(HeaderTable)

                    ' These defaults apply only to rows added after the load, so new headers carry
                    ' this book's id and zero parent links without the caller setting them.
                    HeaderTable.Columns("cve_bloq").DefaultValue = BookId
                    HeaderTable.Columns("numdocpadre").DefaultValue = 0
                    HeaderTable.Columns("blqpadre").DefaultValue = 0
                    HeaderTable.Columns("cont_enc").DefaultValue = 1
                    ' Guid.NewGuid is evaluated once here, so all new rows share this one default
                    ' until Update gives each added row its own guid.
                    If HeaderTable.Columns.Contains("RowGuid") Then HeaderTable.Columns("RowGuid").DefaultValue = Guid.NewGuid

                End Using

            Catch ex As Exception
                ' Failures are written to the console, then rethrown as a plain Exception whose
                ' message is prefixed with the method name.
                Dim exc = String.Format("CLS_BookDataset.GetHeaderTable: {0}", ex.Message)
                Console.WriteLine(exc)
                Throw New Exception(exc)
            End Try
        End Sub
        ''' <summary>
        ''' Same as the overload above, but the select and every write command are bound to the
        ''' caller's transaction and its connection, and SqlHelper.CHKConnections is not consulted.
        ''' </summary>
        Private Sub GetHeaderTable(ByVal BookId As Integer, ByVal Filter As String, ByVal OrderString As String, ByVal Transaction As CLS_SqlCommandWithTransaction)
            Try
                'Recuperamos el nombre de la tabla Header
                TableName = GetHeaderTableName(BookId, Transaction)

                Dim sql As New StringBuilder
                sql.AppendFormat("select * from {0} ", TableName)
                sql.AppendFormat("where {0}", IIf(Not String.IsNullOrEmpty(Filter), String.Format("{0} and ", Filter), ""))
                sql.Append("num_doc > 0")
                If Not String.IsNullOrEmpty(OrderString) Then sql.Append(String.Format(" order by {0};", OrderString))

                Console.WriteLine(sql.ToString)

                Dim cmdBook As New SqlCommand(sql.ToString, Transaction.Transaction.Connection, Transaction.Transaction)
                daBook = New SqlDataAdapter(cmdBook)


                Using cb As New SqlCommandBuilder(daBook)
                    cb.QuotePrefix = "["
                    cb.QuoteSuffix = "]"
                    daBook.SelectCommand.CommandTimeout = "99"
                    ' A command run on a connection that has an open local transaction must carry
                    ' that transaction, so each generated command is assigned it explicitly.
                    daBook.SelectCommand.Transaction = Transaction.Transaction
                    daBook.InsertCommand = CLS_BookDataAdapter.GetBookInsertCommand(cb.GetInsertCommand(True))
                    daBook.InsertCommand.CommandTimeout = "99"
                    daBook.InsertCommand.Transaction = Transaction.Transaction
                    daBook.DeleteCommand = CLS_BookDataAdapter.GetBookDeleteCommand(TableName, cb.GetDeleteCommand(True))
                    daBook.DeleteCommand.Transaction = Transaction.Transaction
                    daBook.UpdateCommand = CLS_BookDataAdapter.GetBookUpdateCommand(cb.GetUpdateCommand(True))
                    daBook.UpdateCommand.Transaction = Transaction.Transaction

                    HeaderTable = New DataTable("Header")
                    daBook.Fill(HeaderTable)

                    HeaderTable.Columns("cve_bloq").DefaultValue = BookId
                    HeaderTable.Columns("numdocpadre").DefaultValue = 0
                    HeaderTable.Columns("blqpadre").DefaultValue = 0
                    HeaderTable.Columns("cont_enc").DefaultValue = 1
                    If HeaderTable.Columns.Contains("RowGuid") Then HeaderTable.Columns("RowGuid").DefaultValue = Guid.NewGuid


                End Using

            Catch ex As Exception
                Dim exc = String.Format("CLS_BookDataset.GetHeaderTable: {0}", ex.Message)
                Console.WriteLine(exc)
                Throw New Exception(exc)
            End Try
        End Sub

        ''' <summary>
        ''' Re-queries the header table with a new filter, reusing the existing adapter and write
        ''' commands. No order clause is added, and a Nothing filter fails on Trim and is rethrown
        ''' wrapped.
        ''' </summary>
        Public Sub FillTable(ByVal predefinedFilter As String)

            Try
                If Not String.IsNullOrEmpty(TableName) _
                    AndAlso HeaderTable IsNot Nothing Then

                    ' e.g. predefinedFilter "cve_enc = 5" gives "select * from T where num_doc > 0
                    ' and cve_enc = 5", and a blank filter leaves only the num_doc condition.
                    daBook.SelectCommand.CommandText = String.Format("select * from {0} where num_doc > 0 {1}", TableName, IIf(predefinedFilter.Trim <> "", " and " + predefinedFilter, ""))

                    'Debe refrescar la tabla
                    If DetailsTable IsNot Nothing Then DetailsTable.Clear()
                    ' Details are cleared before headers because, when the "Details" relation
                    ' exists, its foreign key rejects clearing parent rows that still have
                    ' children; the details are left empty here, not reloaded.
                    HeaderTable.Clear()

                    daBook.Fill(HeaderTable)
                    HeaderTable.AcceptChanges()

                End If

            Catch ex As Exception
                Dim exc = String.Format("CLS_BookDataset.FillTable: {0}", ex.Message)
                Console.WriteLine(exc)
                Throw New Exception(exc)
            End Try

        End Sub

        ''' <summary>
        ''' Stamps audit columns on pending rows, then saves headers and details together, so that
        ''' when this method owns the transaction both are committed or both are rolled back.
        ''' </summary>
        Public Sub Update()
            Dim exc As String = String.Empty

            Try
                If gUsuario Is Nothing Then Throw New Exception("No existe cargado un usuario en la variable global gUsuario.")

                'Verificamos si el Header tiene modificaciones
                Dim rows() As DataRow = HeaderTable.Select("", "", DataViewRowState.Added)
                Dim cn As SqlConnection
                Dim tr As SqlTransaction
                If rows.Length > 0 Then
                    ' Each new header gets the creation time, the creator's login and its own
                    ' RowGuid, which replaces the shared default set in GetHeaderTable.
                    For Each row As DataRow In rows
                        row("fha_alta") = Now
                        row("usuario") = gUsuario.Login
                        If HeaderTable.Columns.Contains("RowGuid") Then row("RowGuid") = Guid.NewGuid
                    Next
                End If

                ' Rows stamped above are still in the Added state, so they are not picked again
                ' here; only edited existing rows get the change time and login, and deleted rows
                ' are skipped.
                rows = HeaderTable.Select("", "", DataViewRowState.ModifiedCurrent)
                If rows.Length > 0 Then
                    For Each row As DataRow In rows
                        row("fha_cambio") = Now
                        row("ultimousr") = gUsuario.Login
                    Next
                End If

                'Actualizamos el Header y Detalle
                If String.IsNullOrEmpty(ConnectionString) Then
                    ' Falls back to the system connection string only when none is set; the
                    ' local-transaction path below opens its connection with this value.
                    If CONFIG IsNot Nothing AndAlso
                        Not String.IsNullOrEmpty(CONFIG.SystemConnectionString) Then ConnectionString = CONFIG.SystemConnectionString
                End If


                ' In shared mode the ambient connection and transaction are reused, and commit or
                ' rollback is left to whoever owns them; otherwise a new connection is opened here
                ' with a ReadCommitted transaction.
                If SqlHelper.CHKConnections IsNot Nothing Then
                    Dim chk As Tuple(Of SqlConnection, SqlTransaction) = SqlHelper.GetCHKConnections(ConnectionString)
                    cn = chk.Item1
                    tr = chk.Item2
                Else
                    cn = New SqlConnection(ConnectionString)
                    cn.Open()
                    tr = cn.BeginTransaction(IsolationLevel.ReadCommitted)
                End If

                ' Every write command is rebound to the chosen connection and transaction, so
                ' header and detail writes form one unit of work.
                daBook.InsertCommand.Connection = cn
                daBook.UpdateCommand.Connection = cn
                daBook.DeleteCommand.Connection = cn

                daBook.InsertCommand.Transaction = tr
                daBook.UpdateCommand.Transaction = tr
                daBook.DeleteCommand.Transaction = tr

                If SqlHelper.CHKConnections IsNot Nothing Then
                    daBook.Update(HeaderTable)
                    UpdateDetails(cn, tr)
                Else
                    'No se tiene una tx iniciada, asi que la hacemos de forma local (igual validamos)
                    Try
                        ' Headers are written before details because UpdateDetails copies num_doc
                        ' and cve_enc from each new detail's parent header row.
                        daBook.Update(HeaderTable)
                        UpdateDetails(cn, tr)
                        tr.Commit()
                    Catch ex As Exception
                        ' On failure the transaction is rolled back and only the message is kept;
                        ' the error is rethrown below, after Finally has closed the connection.
                        tr.Rollback()
                        exc = ex.Message
                    Finally
                        tr.Dispose()
                        cn.Close()
                    End Try
                End If

                ' e.g. if the detail save fails with "X", the caller receives
                ' "CLS_BookDataset.Save: CLS_BookDataset.UpdateDetails: X".
                If Not String.IsNullOrEmpty(exc) Then Throw New Exception(exc)

            Catch ex As Exception
                Dim exc1 = String.Format("CLS_BookDataset.Save: {0}", ex.Message)
                Console.WriteLine(exc1)
                Throw New Exception(exc1)
            End Try

        End Sub
        ''' <summary>
        ''' Saves only the header table, on the caller's connection and transaction, and never
        ''' commits. It leaves DetailsTable untouched and, unlike the parameterless overload, does
        ''' not check gUsuario before reading its login.
        ''' </summary>
        Public Sub Update(ByVal Transaction As CLS_SqlCommandWithTransaction)
            Dim exc As String = String.Empty

            Try

                'Verificamos si el Header tiene modificaciones
                Dim rows() As DataRow = HeaderTable.Select("", "", DataViewRowState.Added)
                If rows.Length > 0 Then
                    For Each row As DataRow In rows
                        row("fha_alta") = Now
                        row("usuario") = gUsuario.Login
                        If HeaderTable.Columns.Contains("RowGuid") Then row("RowGuid") = Guid.NewGuid
                    Next
                End If

                rows = HeaderTable.Select("", "", DataViewRowState.ModifiedCurrent)
                If rows.Length > 0 Then
                    For Each row As DataRow In rows
                        row("fha_cambio") = Now
                        row("ultimousr") = gUsuario.Login
                    Next
                End If

                'Actualizamos el Header
                If String.IsNullOrEmpty(ConnectionString) Then
                    If CONFIG IsNot Nothing AndAlso
                        Not String.IsNullOrEmpty(CONFIG.SystemConnectionString) Then ConnectionString = CONFIG.SystemConnectionString
                End If


                daBook.InsertCommand.Connection = Transaction.Connection
                daBook.UpdateCommand.Connection = Transaction.Connection
                daBook.DeleteCommand.Connection = Transaction.Connection

                daBook.InsertCommand.Transaction = Transaction.Transaction
                daBook.UpdateCommand.Transaction = Transaction.Transaction
                daBook.DeleteCommand.Transaction = Transaction.Transaction

                daBook.Update(HeaderTable)

                If Not String.IsNullOrEmpty(exc) Then Throw New Exception(exc)

            Catch ex As Exception
                Dim exc1 = String.Format("CLS_BookDataset.Save: {0}", ex.Message)
                Console.WriteLine(exc1)
                Throw New Exception(exc1)
            End Try

        End Sub

        '------------------------------------------------- M E T O D O S  P A R A   D E T A L L E ---------------------------------------
        Private Sub GetDetailsTable(ByVal BookId As Integer, ByVal Filter As String)
            ' Loads the detail rows that belong to headers matching Filter and prepares write
            ' commands for the detail table; TableName must already have been set by
            ' GetHeaderTable.
            Try
                'Recuperamos el nombre de la tabla de Detalles
                TableNameDet = GetDetailTableName(BookId, ConnectionString)

                Dim sql As New StringBuilder
                sql.AppendFormat("SELECT Details.* FROM {0} AS [Details] ", TableNameDet)
                ' e.g. with detail table D, header table H and Filter "cve_enc = 5", the join
                ' reads from D joined to "(SELECT NUM_DOC FROM H WHERE NUM_DOC > 0 AND cve_enc =
                ' 5)" on NUM_DOC, so only details of loaded headers come back.
                sql.AppendFormat("INNER JOIN (SELECT NUM_DOC FROM {0} WHERE NUM_DOC > 0 {1}) AS [Header] ", TableName, If(String.IsNullOrWhiteSpace(Filter), "", String.Format("AND {0}", Filter)))
                sql.AppendLine("ON Header.NUM_DOC = Details.NUM_DOC;")

                Dim daInsert As New SqlDataAdapter

                ' SqlCommandBuilder needs a single-table select and cannot use the join, so a
                ' second adapter over "SELECT TOP 0" of the detail table supplies the schema
                ' without returning rows.
                Dim sqlInsert As String = String.Format("SELECT TOP 0 * FROM {0};", TableNameDet)

                If SqlHelper.CHKConnections IsNot Nothing Then

                    Dim tpl As Tuple(Of SqlConnection, SqlTransaction) = SqlHelper.GetCHKConnections(ConnectionString)

                    Dim cmdBook As New SqlCommand(sql.ToString, tpl.Item1, tpl.Item2)
                    daBookDet = New SqlDataAdapter(cmdBook)

                    Dim cmdInsert As New SqlCommand(sqlInsert, tpl.Item1, tpl.Item2)
                    daInsert = New SqlDataAdapter(cmdInsert)


                Else

                    daBookDet = New SqlDataAdapter(sql.ToString, ConnectionString)

                    daInsert = New SqlDataAdapter(sqlInsert, ConnectionString)
                End If


                ' The builder is attached to daInsert, but the commands it generates go to
                ' daBookDet, which keeps the join as its select.
                Using cb As New SqlCommandBuilder(daInsert)
                    cb.QuotePrefix = "["
                    cb.QuoteSuffix = "]"
                    daBookDet.SelectCommand.CommandTimeout = "99"
                    daBookDet.InsertCommand = CLS_BookDataAdapter.GetBookDetInsertCommand(cb.GetInsertCommand(True))
                    daBookDet.InsertCommand.CommandTimeout = "99"
                    daBookDet.DeleteCommand = CLS_BookDataAdapter.GetBookDetDeleteCommand(TableNameDet, cb.GetDeleteCommand(True))
                    daBookDet.UpdateCommand = CLS_BookDataAdapter.GetBookDetUpdateCommand(cb.GetUpdateCommand(True))

                    DetailsTable = New DataTable("Details")
                    daBookDet.Fill(DetailsTable)

                    ' Defaults for new detail rows; UpdateDetails later overwrites num_doc and
                    ' cve_enc with the parent header's values.
                    DetailsTable.Columns("iddet").DefaultValue = 0
                    DetailsTable.Columns("cve_enc").DefaultValue = 0
                    DetailsTable.Columns("num_doc").DefaultValue = 0
                    DetailsTable.Columns("cve_bloq").DefaultValue = BookId

                End Using

            Catch ex As Exception
                Dim exc = String.Format("CLS_BookDataset.GetDetailsTable: {0}", ex.Message)
                Console.WriteLine(exc)
                Throw New Exception(exc)
            End Try
        End Sub
        ''' <summary>
        ''' Loads the header first, because the detail query reads TableName, which the header load
        ''' sets.
        ''' </summary>
        Private Sub GetBookDataSet(ByVal BookId As Integer, ByVal Filter As String, ByVal OrderString As String)
            Try
                GetHeaderTable(BookId, Filter, OrderString)
                GetDetailsTable(BookId, Filter)

                'Creamos el Dataset
                BookDataSet = New DataSet("BookDataSet")
                BookDataSet.Tables.Add(HeaderTable)
                BookDataSet.Tables.Add(DetailsTable)

                'Agregamos la columna
                If Not HeaderTable.Columns.Contains("row_guid") Then HeaderTable.Columns.Add("row_guid")
                ' These string columns live only in memory; they are added after the write
                ' commands were built, so the commands never include them.
                If Not DetailsTable.Columns.Contains("row_guid") Then DetailsTable.Columns.Add("row_guid")
                If Not DetailsTable.Columns.Contains("parent_row_guid") Then DetailsTable.Columns.Add("parent_row_guid")

                'Las llenamos con el guid
                For Each header As DataRow In HeaderTable.Rows
                    ' Each header gets a fresh guid, and its details, matched by NUM_DOC, copy it
                    ' as parent_row_guid; e.g. a header with NUM_DOC 12 selects its details with
                    ' "NUM_DOC = '12'".
                    header("row_guid") = Guid.NewGuid.ToString
                    Dim rows() As DataRow = DetailsTable.Select(String.Format("NUM_DOC = '{0}'", header("NUM_DOC")))
                    For Each detail As DataRow In rows
                        detail("row_guid") = Guid.NewGuid.ToString
                        ' The "Details" relation built on these guid columns is what UpdateDetails
                        ' uses through GetParentRow.
                        detail("parent_row_guid") = header("row_guid")
                    Next
                Next

                'Creamos la relación
                BookDataSet.Relations.Add("Details", HeaderTable.Columns("row_guid"), DetailsTable.Columns("parent_row_guid"))

                ' AcceptChanges turns the guid assignments into original values; without it every
                ' loaded row would be ModifiedCurrent, and Update would stamp and write all of
                ' them.
                HeaderTable.AcceptChanges()
                DetailsTable.AcceptChanges()

            Catch ex As Exception
                Dim exc = String.Format("CLS_BookDataset.GetBookDataSet: {0}", ex.Message)
                Console.WriteLine(exc)
                Throw New Exception(exc)
            End Try
        End Sub

        ''' <summary>
        ''' Writes detail changes on the connection and transaction that Update chose, and returns
        ''' at once when details were never loaded.
        ''' </summary>
        Private Sub UpdateDetails(ByVal Connection As SqlConnection, ByVal Transaction As SqlTransaction)
            Try
                If DetailsTable Is Nothing Then Exit Sub

                'Verificamos si el Detalle tiene modificaciones
                Dim rows() As DataRow = DetailsTable.Select("", "", DataViewRowState.Added)
                If rows.Length > 0 Then
                    ' One timestamp is taken for the whole batch, so all new details share the
                    ' same creation time.
                    Dim fecha As Date = Now
                    For Each row As DataRow In rows
                        ' A new detail must be linked to a header through the "Details" relation;
                        ' with no parent, prow is Nothing, the copy fails, and the whole save is
                        ' aborted.
                        Dim prow As DataRow = row.GetParentRow("Details")
                        row("num_doc") = prow("num_doc")
                        row("cve_enc") = prow("cve_enc")
                        row("fha_alta") = fecha
                        row("usuario") = gUsuario.Login
                        row("cont_det") = 1
                    Next
                End If

                rows = DetailsTable.Select("", "", DataViewRowState.ModifiedCurrent)
                If rows.Length > 0 Then
                    Dim fecha As Date = Now
                    For Each row As DataRow In rows
                        ' Modified details get only a change time; unlike headers, no user is
                        ' stamped on them.
                        row("fha_cambio") = fecha
                    Next
                End If

                'Actualizamos el detalle con la transacción originada
                daBookDet.InsertCommand.Connection = Connection
                daBookDet.UpdateCommand.Connection = Connection
                daBookDet.DeleteCommand.Connection = Connection
                daBookDet.InsertCommand.Transaction = Transaction
                daBookDet.UpdateCommand.Transaction = Transaction
                daBookDet.DeleteCommand.Transaction = Transaction

                daBookDet.Update(DetailsTable)

            Catch ex As Exception
                Dim exc = String.Format("CLS_BookDataset.UpdateDetails: {0}", ex.Message)
                Console.WriteLine(exc)
                Throw New Exception(exc)
            End Try
        End Sub

    End Class
End Namespace
