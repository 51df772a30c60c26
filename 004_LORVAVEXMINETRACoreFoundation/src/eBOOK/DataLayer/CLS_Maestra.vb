' Creates and maintains the SQL Server tables behind a "book". Each book has a header table and a
' detail table, and their names are registered in dbMaestra against an active dbconf_bloq row. The
' creation methods read a template's field definitions, turn each one into a column, and append
' those columns after the fixed columns held in the two constants. The lookup methods resolve
' table names or a book id from a name, an id or a table name, and the rename and id-change
' methods call those lookups before sending one SQL batch. Most methods use the instance's
' connection string, and most catch blocks write the message to the console and rethrow it
' prefixed with the class and method name.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer

Namespace eBOOK.DataLayer
''' <summary>
''' All state is the connection string, so one instance can serve any number of books on the same
''' database.
''' </summary>
Public Class CLS_MAESTRA

    ''' <summary>
    ''' Fixed header columns placed before any template column: CVE_ENC is the identity key, and
    ''' NUM_DOC is later indexed. FHA_ALTA, NUMDOCPADRE, BLQPADRE and CONT_ENC get defaults, so
    ''' inserts may omit them. A template field with one of these names produces a duplicate column
    ''' and the create fails.
    ''' </summary>
    Public Const sqlEncCreateFields As String = "CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), " & _
                                               "ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1) "
    ''' <summary>
    ''' Fixed detail columns: idDet is the identity key here, while CVE_ENC is a plain numeric(9)
    ''' column. NUM_DOC is indexed after creation, as in the header table.
    ''' </summary>
    Public Const sqlDetCreateFields As String = "idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), " & _
                                                "FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1)"

    ''' <summary>
    ''' The connection string is copied only when the global config exists and holds a non-empty
    ''' string; otherwise it stays Nothing until the property is set.
    ''' </summary>
    Public Sub New()
        If PROCNASA.GLOBAL.CONFIG IsNot Nothing Then
            If Not String.IsNullOrEmpty(PROCNASA.GLOBAL.CONFIG.SystemConnectionString) Then
                m_ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString
            End If
        End If
    End Sub

    Private m_ConnectionString As String
    Public Property ConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
        Set(ByVal value As String)
            m_ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Builds a header table from template cve_doc and returns the value of the trailing "select
    ''' 1", so 1 on success; every failure surfaces as an exception.
    ''' </summary>
    Public Function CreateTabEnc(TableName As String, cve_doc As Integer) As Integer
        Dim sql As String
        Try
            If Not String.IsNullOrEmpty(TableName) Then
                If cve_doc > 0 Then
                    ' One batch collects every header-section field (tipo_sec 'E') into a temp
                    ' table as name, length and type tag. dbdoc_cve02 rows get length 50, and
                    ' dbdoc_grl01 rows are split by f_obs '0' to '3' into TEXTO, FECHA, ARCHIVO
                    ' and SINO. dbdoc_num03 rows become NUMERO. The temp table is dropped in the
                    ' same batch, so only the select's rows come back.
                    sql = "create table #fields(fieldname nvarchar(50), fieldlength int, fieldtype nvarchar(20));" & vbCrLf &
                          "insert into #fields select nombre, 50, 'CLAVE' from dbdoc_cve02 where cve_doc = " & cve_doc & " and tipo_sec = 'E';" & vbCrLf &
                          "insert into #fields select nombre, longitud, 'TEXTO' from dbdoc_grl01 where cve_doc = " & cve_doc & " and tipo_sec = 'E' and f_obs = '0';" & vbCrLf &
                          "insert into #fields select nombre, 0, 'FECHA' from dbdoc_grl01 where cve_doc = " & cve_doc & " and tipo_sec = 'E' and f_obs = '1';" & vbCrLf &
                          "insert into #fields select nombre, longitud, 'ARCHIVO' from dbdoc_grl01 where cve_doc = " & cve_doc & " and tipo_sec = 'E' and f_obs = '2';" & vbCrLf &
                          "insert into #fields select nombre, longitud, 'SINO' from dbdoc_grl01 where cve_doc = " & cve_doc & " and tipo_sec = 'E' and f_obs = '3';" & vbCrLf &
                          "insert into #fields select nombre, 0, 'NUMERO' from dbdoc_num03 where cve_doc = " & cve_doc & " and tipo_sec = 'E';" & vbCrLf &
                          "select * from #fields;" & vbCrLf &
                          "drop table #fields;" & vbCrLf

                    Dim dt As DataTable = SqlHelper.ExecuteDatatable(sql, m_ConnectionString)
                    ' Holds the comma-separated column definitions and stays empty when the
                    ' template yields no rows.
                    Dim FieldDefs As String = ""   '<--Ahora voy a generar los campos a partir de la plantilla seleccionada.

                    If dt IsNot Nothing Then
                        If dt.Rows.Count > 0 Then
                            For Each row As DataRow In dt.Rows
                                ' Tags are trimmed and upper-cased before matching, and a tag not
                                ' listed below adds no column.
                                Dim fieldtype As String = row("fieldtype").ToString().Trim().ToUpper
                                Select Case fieldtype
                                    Case "CLAVE"
                                        ' The first definition gets no leading comma, and later
                                        ' ones get ", ". For example, Cliente (CLAVE) then Monto
                                        ' (NUMERO) gives "[Cliente] nvarchar(50), [Monto] float".
                                        FieldDefs &= IIf(FieldDefs.Trim() = String.Empty, String.Format("[{0}] nvarchar(50)", row("fieldname").ToString().Trim), String.Format(", [{0}] nvarchar(50)", row("fieldname").ToString().Trim))
                                    Case "TEXTO", "ARCHIVO"
                                        ' SQL Server's nvarchar(n) accepts at most 4000, so longer
                                        ' lengths become MAX. A length of 8000 gives
                                        ' nvarchar(MAX), and 200 gives nvarchar(200).
                                        FieldDefs &= IIf(FieldDefs.Trim() = String.Empty, String.Format("[{0}] nvarchar({1})", row("fieldname").ToString().Trim, If(row("fieldlength") > 4000, "MAX", row("fieldlength").ToString().Trim)), String.Format(", [{0}] nvarchar({1})", row("fieldname").ToString().Trim, If(row("fieldlength") > 4000, "MAX", row("fieldlength").ToString().Trim)))
                                    Case "FECHA"
                                        FieldDefs &= IIf(FieldDefs.Trim() = String.Empty, String.Format("[{0}] datetime", row("fieldname").ToString().Trim), String.Format(", [{0}] datetime", row("fieldname").ToString().Trim))
                                    Case "NUMERO"
                                        FieldDefs &= IIf(FieldDefs.Trim() = String.Empty, String.Format("[{0}] float", row("fieldname").ToString().Trim), String.Format(", [{0}] float", row("fieldname").ToString().Trim))
                                    Case "SINO"
                                        FieldDefs &= IIf(FieldDefs.Trim() = String.Empty, String.Format("[{0}] bit", row("fieldname").ToString().Trim), String.Format(", [{0}] bit", row("fieldname").ToString().Trim))
                                End Select
                            Next row
                        End If
                    End If

                    ' Closing brackets in the table name are doubled so the name stays inside [ ].
                    ' Template columns are appended only when FieldDefs has content. For example,
                    ' "dbENC12" with no template rows gives "create table [dbo].[dbENC12] (<fixed
                    ' columns>); select 1".
                    sql = String.Format("create table [dbo].[{0}] ({1}{2}); select 1", TableName.Replace("]", "]]"), sqlEncCreateFields, IIf(FieldDefs.Trim() <> String.Empty, ", " & FieldDefs, ""))
                    Dim result As Integer = SqlHelper.ExecuteScalar(sql, ConnectionString)

                    ' The index is a separate call after the create, so a failure here leaves the
                    ' new table in place and the exception propagates to the caller.
                    sql = String.Format("create index [IX_{0}_NUM_DOC] on [{0}](NUM_DOC)", TableName.Replace("]", "]]"))
                    SqlHelper.ExecuteNonQuery(sql, m_ConnectionString)

                    Return result
                Else
                    ' A non-positive cve_doc is rejected before any SQL is sent.
                    Throw New System.Exception("No tengo el parámetro de plantilla para obtener la información de campos.")
                End If
            Else
                Throw New System.Exception("No recibí el nombre de la tabla de encabezado que desea crear.")
            End If
        Catch ex As System.Exception
            ' This also wraps the method's own validation exceptions, so callers see messages like
            ' "CLS_Maestra.CreateTabEnc: No recibí…". Only the message text is carried forward.
            Dim Error_Mensaje As String = String.Format("CLS_Maestra.CreateTabEnc: {0}", ex.Message)
            Console.WriteLine(Error_Mensaje)
            Throw New System.Exception(Error_Mensaje)
        End Try
    End Function

    ''' <summary>
    ''' Creates dbENC&lt;BookId&gt; and dbDET&lt;BookId&gt; with only the fixed columns, each with
    ''' its NUM_DOC index, through a different data-access class. It returns True after all four
    ''' statements run, and any failure is rethrown, so False is never returned. For example, BookId
    ''' 7 gives dbENC7 and dbDET7, the naming that RestoreBookHeaderTableName also uses.
    ''' </summary>
    Public Function CreateBookTablesOnlyFixedFields(BookId As Integer) As Boolean
        Dim sql As String
        Try
            sql = String.Format("create table dbENC{0} ({1}); select 1", BookId, sqlEncCreateFields)
            Dim result As Integer = DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(sql, m_ConnectionString)

            sql = String.Format("create index IX_dbENC{0}_NUM_DOC on dbENC{0}(NUM_DOC)", BookId)
            DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(sql, m_ConnectionString)

            sql = String.Format("create table dbDET{0} ({1}); select 1", BookId, sqlDetCreateFields)
            result = DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(sql, m_ConnectionString)

            sql = String.Format("create index IX_dbDET{0}_NUM_DOC on dbDET{0}(NUM_DOC)", BookId)
            DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(sql, m_ConnectionString)

            Return True
        Catch ex As System.Exception
            ' The message prefix names CreateBookTablesWithFixedFields, so search logs for that
            ' text when tracing this method.
            Dim Error_Mensaje As String = String.Format("CLS_Maestra.CreateBookTablesWithFixedFields: {0}", ex.Message)
            Console.WriteLine(Error_Mensaje)
            Throw New System.Exception(Error_Mensaje)
        End Try
    End Function

    ''' <summary>
    ''' Mirrors CreateTabEnc for the detail section. It reads only tipo_sec 'D' fields and uses the
    ''' detail fixed columns, and it returns 1 from the trailing select on success.
    ''' </summary>
    Public Function CreateTabDet(TableName As String, cve_doc As Integer) As Integer
        Dim sql As String = ""
        Dim FieldDefs As String = ""
        Try
            If Not String.IsNullOrEmpty(TableName) Then
                If cve_doc > 0 Then
                    ' Same field-collection batch as the header version, filtered on tipo_sec 'D'.
                    sql = "create table #fields(fieldname nvarchar(50), fieldlength int, fieldtype nvarchar(20));" & vbCrLf &
                          "insert into #fields select nombre, 50, 'CLAVE' from dbdoc_cve02 where cve_doc = " & cve_doc & " and tipo_sec = 'D';" & vbCrLf &
                          "insert into #fields select nombre, longitud, 'TEXTO' from dbdoc_grl01 where cve_doc = " & cve_doc & " and tipo_sec = 'D' and f_obs = '0';" & vbCrLf &
                          "insert into #fields select nombre, 0, 'FECHA' from dbdoc_grl01 where cve_doc = " & cve_doc & " and tipo_sec = 'D' and f_obs = '1';" & vbCrLf &
                          "insert into #fields select nombre, longitud, 'ARCHIVO' from dbdoc_grl01 where cve_doc = " & cve_doc & " and tipo_sec = 'D' and f_obs = '2';" & vbCrLf &
                          "insert into #fields select nombre, longitud, 'SINO' from dbdoc_grl01 where cve_doc = " & cve_doc & " and tipo_sec = 'D' and f_obs = '3';" & vbCrLf &
                          "insert into #fields select nombre, 0, 'NUMERO' from dbdoc_num03 where cve_doc = " & cve_doc & " and tipo_sec = 'D';" & vbCrLf &
                          "select * from #fields;" & vbCrLf &
                          "drop table #fields;" & vbCrLf
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable(sql, m_ConnectionString)

                    If dt IsNot Nothing Then
                        If dt.Rows.Count > 0 Then
                            For Each row As DataRow In dt.Rows
                                Dim fieldtype As String = row("fieldtype").ToString().Trim().ToUpper
                                Select Case fieldtype
                                    Case "CLAVE"
                                        FieldDefs &= IIf(FieldDefs.Trim() = String.Empty, String.Format("[{0}] nvarchar(50)", row("fieldname").ToString().Trim), ", [" & row("fieldname").ToString().Trim & "] nvarchar(50)")
                                    Case "TEXTO", "ARCHIVO"
                                        ' The same 4000 limit applies, with the trailing parts
                                        ' built by concatenation instead of String.Format. The
                                        ' text produced is identical.
                                        FieldDefs &= IIf(FieldDefs.Trim() = String.Empty, String.Format("[{0}] nvarchar({1})", row("fieldname").ToString().Trim, If(row("fieldlength") > 4000, "MAX", row("fieldlength").ToString().Trim)), ", [" & row("fieldname").ToString().Trim & "] nvarchar(" & If(row("fieldlength") > 4000, "MAX", row("fieldlength").ToString().Trim) & ")")
                                    Case "FECHA"
                                        FieldDefs &= IIf(FieldDefs.Trim() = String.Empty, String.Format("[{0}] datetime", row("fieldname").ToString().Trim), ", [" & row("fieldname").ToString().Trim & "] datetime")
                                    Case "NUMERO"
                                        FieldDefs &= IIf(FieldDefs.Trim() = String.Empty, String.Format("[{0}] float", row("fieldname").ToString().Trim), ", [" & row("fieldname").ToString().Trim & "] float")
                                    Case "SINO"
                                        FieldDefs &= IIf(FieldDefs.Trim() = String.Empty, String.Format("[{0}] bit", row("fieldname").ToString().Trim), ", [" & row("fieldname").ToString().Trim & "] bit")
                                End Select
                            Next row
                        End If
                    End If

                    ' Detail fixed columns come first, and template columns are appended only when
                    ' any were generated.
                    sql = String.Format("create table [dbo].[{0}] ({1}{2}); select 1", TableName.Replace("]", "]]"), sqlDetCreateFields, IIf(FieldDefs.Trim() <> String.Empty, ", " & FieldDefs, ""))
                    Dim result As Integer = SqlHelper.ExecuteScalar(sql, m_ConnectionString)

                    ' The index name follows the same IX_<table>_NUM_DOC pattern as the header
                    ' table.
                    sql = String.Format("create index [IX_{0}_NUM_DOC] on [{0}](NUM_DOC)", TableName.Replace("]", "]]"))
                    SqlHelper.ExecuteNonQuery(sql, m_ConnectionString)

                    Return result
                Else
                    Throw New System.Exception("No tengo el parámetro de plantilla para obtener la información de campos.")
                End If
            Else
                Throw New System.Exception("No recibí la cve del book a generar.")
            End If
        Catch ex As System.Exception
            Dim Error_Mensaje As String = String.Format("CLS_Maestra.CreateTabDet: {0}", ex.Message)
            Console.WriteLine(Error_Mensaje)
            Throw New System.Exception(Error_Mensaje)
        End Try
    End Function

    ''' <summary>
    ''' Finds the id of the active book that owns TableName as either its header or its detail
    ''' table. Single quotes are doubled so the name stays a string literal. The filter on
    ''' dbconf_bloq.Estatus drops dbMaestra rows with no matching dbconf_bloq row, despite the outer
    ''' join.
    ''' </summary>
    Public Function GetBookIdbyTableName(TableName As String) As Integer
        Dim sql As String
        Try
            If Not String.IsNullOrEmpty(TableName) Then
                sql = String.Format("SELECT dbconf_bloq.cve_bloq FROM dbmaestra LEFT OUTER JOIN dbconf_bloq on (dbmaestra.cve_bloq = dbconf_bloq.cve_bloq) WHERE (tab_enc = '{0}' or tab_det = '{0}') AND dbconf_bloq.Estatus = 'A';", TableName.Replace("'", "''"))
                Return SqlHelper.ExecuteScalar(sql, m_ConnectionString)
            Else
                Throw New System.Exception("No recibí el nombre de la tabla del cual desea obtener el id del book.")
            End If
        Catch ex As System.Exception
            Dim Error_Mensaje As String = String.Format("CLS_Maestra.GetBookIdbyTableName: {0}", ex.Message)
            Console.WriteLine(Error_Mensaje)
            Throw New System.Exception(Error_Mensaje)
        End Try
    End Function

    ''' <summary>
    ''' Looks up the header table of the active book whose des_bloq equals BookName. When the
    ''' instance has no connection string, it falls back to the global config's string.
    ''' </summary>
    Public Function GetHeaderTableName(BookName As String) As String
        Dim sql As String
        Dim result As String = ""
        Try
            If Not String.IsNullOrEmpty(BookName) Then
                sql = String.Format("select tab_enc from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.estatus = 'A' and b.des_bloq = '{0}';", BookName.Replace("'", "''"))
                If Not String.IsNullOrEmpty(m_ConnectionString) Then
                    result = SqlHelper.ExecuteScalar(sql, m_ConnectionString)
                Else
                    result = SqlHelper.ExecuteScalar(sql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                End If
            Else
                Throw New System.Exception("GetHeaderTableName: No recibí el nombre del book a buscar.")
            End If
        Catch ex As System.Exception
            Dim Error_Mensaje As String = String.Format("CLS_Maestra.GetHeaderTableName: {0}", ex.Message)
            Console.WriteLine(Error_Mensaje)
            Throw New System.Exception(Error_Mensaje)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Same query as the name overload, but run through the caller's transaction object rather than
    ''' a connection string. A Nothing Transaction raises an exception that is rewrapped like any
    ''' other.
    ''' </summary>
    Public Function GetHeaderTableName(BookName As String, Transaction As PROCNASA.DataAccess.CLS_SqlCommandWithTransaction) As String
        Dim sql As String
        Dim result As String = ""
        Try
            If Not String.IsNullOrEmpty(BookName) Then
                sql = String.Format("select tab_enc from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.estatus = 'A' and b.des_bloq = '{0}';", BookName.Replace("'", "''"))
                result = Transaction.ExecuteScalar(sql)
            Else
                Throw New System.Exception("GetHeaderTableName: No recibí el nombre del book a buscar.")
            End If
        Catch ex As System.Exception
            Dim Error_Mensaje As String = String.Format("CLS_Maestra.GetHeaderTableName: {0}", ex.Message)
            Console.WriteLine(Error_Mensaje)
            Throw New System.Exception(Error_Mensaje)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Id-based lookup for active books; it needs no empty check because BookId is a value type.
    ''' </summary>
    Public Function GetHeaderTableName(BookId As Integer) As String
        Dim sql As String
        Try
            sql = String.Format("select tab_enc from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.estatus = 'A' and b.cve_bloq = {0};", BookId)
            Return PROCNASA.DataAccess.SqlHelper.ExecuteScalar(sql, m_ConnectionString)
        Catch ex As System.Exception
            Dim Error_Mensaje As String = String.Format("CLS_Maestra.GetHeaderTableName: {0}", ex.Message)
            Console.WriteLine(Error_Mensaje)
            Throw New System.Exception(Error_Mensaje)
        End Try
    End Function

    ''' <summary>
    ''' Detail-table counterpart of the name-based header lookup, without the connection-string
    ''' fallback.
    ''' </summary>
    Public Function GetDetailTableName(BookName As String) As String
        Dim sql As String
        Try
            If Not String.IsNullOrEmpty(BookName) Then
                sql = String.Format("select tab_det from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.estatus = 'A' and b.des_bloq = '{0}';", BookName.Replace("'", "''"))
                Return PROCNASA.DataAccess.SqlHelper.ExecuteScalar(sql, m_ConnectionString)
            Else
                Throw New System.Exception("No recibí el nombre del book del cual desea obtener la tabla de detalle.")
            End If
        Catch ex As System.Exception
            Dim Error_Mensaje As String = String.Format("CLS_Maestra.GetDetailTableName: {0}", ex.Message)
            Console.WriteLine(Error_Mensaje)
            Throw New System.Exception(Error_Mensaje)
        End Try
    End Function

    ''' <summary>
    ''' Detail-table counterpart of the id-based header lookup.
    ''' </summary>
    Public Function GetDetailTableName(BookId As Integer) As String
        Dim sql As String
        Try
            sql = String.Format("select tab_det from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.estatus = 'A' and b.cve_bloq = {0};", BookId)
            Return PROCNASA.DataAccess.SqlHelper.ExecuteScalar(sql, m_ConnectionString)
        Catch ex As System.Exception
            Dim Error_Mensaje As String = String.Format("CLS_Maestra.GetDetailTableName: {0}", ex.Message)
            Console.WriteLine(Error_Mensaje)
            Throw New System.Exception(Error_Mensaje)
        End Try
    End Function

    ''' <summary>
    ''' Renames the header table of active book BookId and then updates dbMaestra. It returns False
    ''' without sending SQL when the lookup finds no header name. A Nothing NewBookName is treated
    ''' as an empty string.
    ''' </summary>
    Public Function ChangeBookHeaderTableName(BookId As Integer, NewBookName As String) As Boolean
        Dim sql As String = ""
        Try
            Dim Tab_Enc As String = GetHeaderTableName(BookId)

            If Not String.IsNullOrWhiteSpace(Tab_Enc) Then
                ' The batch ends with ";", so the appended UPDATE runs as a second statement in
                ' the same ExecuteNonQuery call. No explicit transaction wraps the two statements.
                sql = String.Format("EXEC sp_rename '{0}','{1}';", Tab_Enc.Replace("'", "''"), If(NewBookName, String.Empty).Replace("'", "''"))
                ' Only Tab_Enc changes, so renaming to Ventas stores Tab_Enc 'Ventas' and leaves
                ' Tab_Det as it was. The row is matched by its old header name.
                sql &= String.Format("Update dbMaestra Set Tab_Enc = '{1}' Where Tab_Enc = '{0}'", Tab_Enc.Replace("'", "''"), If(NewBookName, String.Empty).Replace("'", "''"))
                SqlHelper.ExecuteNonQuery(sql, m_ConnectionString)

                Return True
            End If

            Return False
        Catch ex As System.Exception
            Dim Error_Mensaje As String = String.Format("CLS_Maestra.ChangeBookHeaderTableName: {0}", ex.Message)
            Console.WriteLine(Error_Mensaje)
            Throw New System.Exception(Error_Mensaje)
        End Try
    End Function

    ''' <summary>
    ''' Same rename as the id overload, with the current header name looked up by book name instead.
    ''' </summary>
    Public Function ChangeBookHeaderTableName(BookName As String, NewBookName As String) As Boolean
        Dim sql As String = ""
        Try
            Dim Tab_Enc As String = GetHeaderTableName(BookName)

            If Not String.IsNullOrWhiteSpace(Tab_Enc) Then
                sql = String.Format("EXEC sp_rename '{0}','{1}';", Tab_Enc.Replace("'", "''"), If(NewBookName, String.Empty).Replace("'", "''"))
                sql &= String.Format("Update dbMaestra Set Tab_Enc = '{1}' Where Tab_Enc = '{0}'", Tab_Enc.Replace("'", "''"), If(NewBookName, String.Empty).Replace("'", "''"))
                SqlHelper.ExecuteNonQuery(sql, m_ConnectionString)

                Return True
            End If

            Return False
        Catch ex As System.Exception
            Dim Error_Mensaje As String = String.Format("CLS_Maestra.ChangeBookHeaderTableName: {0}", ex.Message)
            Console.WriteLine(Error_Mensaje)
            Throw New System.Exception(Error_Mensaje)
        End Try
    End Function

    ''' <summary>
    ''' Moves the active book named BookName to id NewBookId in dbCONF_BLOQ and dbMaestra. It
    ''' returns True when the batch reports 1, and False when the book is missing, already has that
    ''' id, or the batch rolled back.
    ''' </summary>
    Public Function ChangeBookId(BookName As String, NewBookId As Integer) As Boolean
        Dim sql As String
        Dim result As Boolean = False
        Try
            If BookName Is Nothing OrElse String.IsNullOrEmpty(BookName.ToString().Trim()) Then
                Throw New System.Exception("No se recibió el nombre del Book")
            End If

            If NewBookId <= 0 Then
                Throw New System.Exception("El nuevo BookId no es válido")
            End If

            Dim campos As String = String.Empty
            Dim asignacion As String = String.Empty
            ' Reads dbConf_Bloq's column list at run time, so new columns are carried along
            ' without changing this code. CVE_BLOQ is excluded because it is the key being moved.
            ' For example, CVE_BLOQ, DES_BLOQ and Estatus give campos "DES_BLOQ, Estatus" and
            ' asignacion "dbCONF_BLOQ.DES_BLOQ=dbTABLE.DES_BLOQ,
            ' dbCONF_BLOQ.Estatus=dbTABLE.Estatus".
            sql = "select column_name from information_schema.columns where table_name = 'dbConf_Bloq'"
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(sql, m_ConnectionString)
            For Each row As DataRow In dt.Rows
                If row(0) <> "CVE_BLOQ" Then
                    If Not String.IsNullOrEmpty(campos) Then
                        campos &= ", "
                    End If
                    campos &= row(0).ToString()

                    If Not String.IsNullOrEmpty(asignacion) Then
                        asignacion &= ", "
                    End If
                    asignacion &= String.Format("dbCONF_BLOQ.{0}=dbTABLE.{0}", row(0).ToString())
                End If
            Next row

            sql = String.Empty
            ' The batch copies both rows' non-key columns into #OLD and #NEW. If NewBookId already
            ' exists, it swaps the two rows' contents and swaps CVE_BLOQ in dbMaestra. Otherwise
            ' it inserts the old row under NewBookId with identity_insert on, deletes the old row
            ' and repoints dbMaestra. @ID is read before the first dbMaestra update, because
            ' afterwards both rows carry NewBookId. For example, "Ventas" at 5 moved to an
            ' existing 9 ends with row 9 holding Ventas and row 5 holding 9's old values.
            sql = String.Format("declare @BookName nvarchar(50) = '{3}' " & vbCrLf &
                                "declare @NewBookId numeric = {4} " & vbCrLf &
                                "declare @OldBookId numeric = 0 " & vbCrLf &
                                "select @OldBookId = CVE_BLOQ from dbCONF_BLOQ where Estatus='A' and DES_BLOQ = @BookName " & vbCrLf &
                                "if @OldBookId <> 0 and @NewBookId<>@OldBookId begin " & vbCrLf &
                                "  begin try " & vbCrLf &
                                "    begin transaction " & vbCrLf &
                                "      select {0} into #NEW from dbCONF_BLOQ where CVE_BLOQ = @NewBookId " & vbCrLf &
                                "      select {0} into #OLD from dbCONF_BLOQ where CVE_BLOQ = @OldBookId " & vbCrLf &
                                "      if exists (select * from #NEW) begin " & vbCrLf &
                                "        update dbCONF_BLOQ set {1} " & vbCrLf &
                                "          from #OLD where dbCONF_BLOQ.CVE_BLOQ = @NewBookId " & vbCrLf &
                                "        update dbCONF_BLOQ set {2} " & vbCrLf &
                                "          from #NEW where dbCONF_BLOQ.CVE_BLOQ = @OldBookId " & vbCrLf &
                                "        declare @ID as integer = 0 " & vbCrLf &
                                "        select @ID = id from dbMaestra where CVE_BLOQ = @NewBookId " & vbCrLf &
                                "        update dbMaestra set CVE_BLOQ = @NewBookId where CVE_BLOQ = @OldBookId " & vbCrLf &
                                "        update dbMaestra set CVE_BLOQ = @OldBookId where id = @ID " & vbCrLf &
                                "      end else begin " & vbCrLf &
                                "        set identity_insert dbCONF_BLOQ ON " & vbCrLf &
                                "        insert into dbCONF_BLOQ (CVE_BLOQ, {0}) " & vbCrLf &
                                "          select @NewBookId as [CVE_BLOQ], {0} from #OLD " & vbCrLf &
                                "        set identity_insert dbCONF_BLOQ Off " & vbCrLf &
                                "        delete from dbCONF_BLOQ where CVE_BLOQ = @OldBookId " & vbCrLf &
                                "        update dbMaestra set CVE_BLOQ = @NewBookId where CVE_BLOQ = @OldBookId " & vbCrLf &
                                "      End " & vbCrLf &
                                "      drop table #NEW " & vbCrLf &
                                "      drop table #OLD " & vbCrLf &
                                "    commit transaction " & vbCrLf &
                                "    select 1 as [VALUE] " & vbCrLf &
                                "  end try   " & vbCrLf &
                                "  begin catch " & vbCrLf &
                                "    if @@trancount > 0 rollback " & vbCrLf &
                                "    select 0 as [VALUE] " & vbCrLf &
                                "  end catch " & vbCrLf &
                                "end else begin " & vbCrLf &
                                "  select 0 as [VALUE] " & vbCrLf &
                                "End ", campos, asignacion.Replace("dbTABLE", "#OLD"), asignacion.Replace("dbTABLE", "#NEW"), BookName.ToString().Replace("'", "''"), NewBookId.ToString())

            ' The batch turns its own errors into a rolled-back 0, and the scalar 1 or 0 converts
            ' to True or False. So False here is not always an exception.
            result = SqlHelper.ExecuteScalar(sql, m_ConnectionString)

        Catch ex As System.Exception
            Dim Error_Mensaje As String = String.Format("CLS_Maestra.ChangeBookId: {0}", ex.Message)
            Console.WriteLine(Error_Mensaje)
            Throw New System.Exception(Error_Mensaje)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Renames a book's header and detail tables to dbENC&lt;NewNameId&gt; and
    ''' dbDET&lt;NewNameId&gt; and updates dbMaestra to match. It returns False before any SQL when
    ''' the book has no header table, NewNameId is not positive, or the header already has the
    ''' target name.
    ''' </summary>
    Public Function RestoreBookHeaderTableName(ByVal BookName As String, ByVal NewNameId As Integer) As Boolean
        Dim result As Boolean = False

        Try
            ' These lookups run on this instance and use its ConnectionString, the same one the
            ' rename batch uses.
            Dim tab_enc As String = GetHeaderTableName(BookName)
            ' The detail name may be Nothing; it is turned into an empty string when the batch is
            ' formatted.
            Dim tab_det As String = GetDetailTableName(BookName)

            If tab_enc Is Nothing OrElse String.IsNullOrEmpty(tab_enc) Then
                Return False
            End If
            If NewNameId <= 0 Then
                Return False
            End If
            ' The name comparison is an exact string match, so dbENC12 is skipped when NewNameId
            ' is 12.
            If tab_enc = String.Format("dbENC{0}", NewNameId) Then
                Return False
            End If

            ' If the target names are taken, the tables are swapped through _NASATEMP names. The
            ' owner's tables end up with this book's old names, and this book's tables end up with
            ' the target names. @CVE_BLOQ must be read before the first update, because afterwards
            ' both dbMaestra rows have Tab_Enc dbENC<NewNameId>. For example, book A with
            ' Ventas/VentasDet and NewNameId 12, where book B owns dbENC12/dbDET12, ends with B on
            ' Ventas/VentasDet and A on dbENC12/dbDET12. Any failed rename, such as a missing
            ' dbDET table, rolls everything back and returns 0.
            Dim sql As String = String.Format("if exists (select * from information_schema.tables where table_name = '{0}') begin" & vbCrLf &
                                                  "  begin try" & vbCrLf &
                                                  "    begin transaction" & vbCrLf &
                                                  "      if exists (select * from information_schema.tables where table_name = 'dbENC{2}') begin" & vbCrLf &
                                                  "        EXEC sp_rename 'dbENC{2}','dbENC{2}_NASATEMP'" & vbCrLf &
                                                  "        EXEC sp_rename 'dbDET{2}','dbDET{2}_NASATEMP'" & vbCrLf &
                                                  "        EXEC sp_rename '{0}', 'dbENC{2}'" & vbCrLf &
                                                  "        EXEC sp_rename '{1}', 'dbDET{2}'" & vbCrLf &
                                                  "        EXEC sp_rename 'dbENC{2}_NASATEMP', '{0}'" & vbCrLf &
                                                  "        EXEC sp_rename 'dbDET{2}_NASATEMP', '{1}'" & vbCrLf &
                                                  vbTab & "     declare @CVE_BLOQ int = 0" & vbCrLf &
                                                  vbTab & "     select @CVE_BLOQ=CVE_BLOQ from dbMaestra where Tab_Enc = 'dbENC{2}'" & vbCrLf &
                                                  vbTab & "     Update dbMaestra Set Tab_Enc = 'dbENC{2}', Tab_Det = 'dbDET{2}' Where Tab_Enc = '{0}'" & vbCrLf &
                                                  "        Update dbMaestra Set Tab_Enc = '{0}', Tab_Det = '{1}' Where CVE_BLOQ = @CVE_BLOQ" & vbCrLf &
                                                  "      end else begin" & vbCrLf &
                                                  "        EXEC sp_rename '{0}', 'dbENC{2}'" & vbCrLf &
                                                  "        EXEC sp_rename '{1}', 'dbDET{2}'" & vbCrLf &
                                                  "  " & vbTab & "     Update dbMaestra Set Tab_Enc = 'dbENC{2}', Tab_Det = 'dbDET{2}' Where Tab_Enc = '{0}'" & vbCrLf &
                                                  "      end" & vbCrLf &
                                                  "    commit transaction" & vbCrLf &
                                                  "    select 1 as VALUE" & vbCrLf &
                                                  "  end try" & vbCrLf &
                                                  "  begin catch" & vbCrLf &
                                                  "    if @@trancount>0 rollback" & vbCrLf &
                                                  "    select 0 as VALUE" & vbCrLf &
                                                  "  end catch" & vbCrLf &
                                                  "end else begin" & vbCrLf &
                                                  " select 0 as VALUE" & vbCrLf &
                                                  "end", tab_enc.Replace("'", "''"), If(tab_det, String.Empty).Replace("'", "''"), NewNameId)

            ' As in ChangeBookId, the scalar 1 or 0 converts to True or False, and errors inside
            ' the batch come back as False rather than as an exception.
            result = SqlHelper.ExecuteScalar(sql, m_ConnectionString)
        Catch ex As System.Exception
            ' Unlike the other methods, this one writes nothing to the console, and its prefix
            ' omits the class name.
            Throw New System.Exception(String.Format("RestoreBookHeaderTableName: {0}", ex.Message))
        End Try

        Return result
    End Function

End Class
End Namespace
