' Reads and writes book configuration rows in dbConf_Bloq, together with the matching dbMaestra
' row that names each book's header and detail tables. Every query is built as SQL text and run
' through SqlHelper or SQLDisconectedSchema, using the connection string the instance holds.
' GetBook(DataRow) is the one row-to-object mapping: the GetBook overloads and FindBy all pass
' their rows through it. Insert depends on GetInsertScript, which builds a single batch that both
' inserts the row and returns its new key. Most methods log a failure to the console and then
' rethrow it with their own name added in front of the message.
Imports System.Text
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL

Namespace eBOOK.DataLayer

    ''' <summary>
    ''' Holds one connection string and an optional transaction wrapper. Each query method reads
    ''' them when it is called, so changing ConnectionString affects every later call on the same
    ''' instance.
    ''' </summary>
    Public Class CLS_Conf_Bloq
        ''' <summary>
        ''' Set by a constructor or by the ConnectionString property. Only the one-argument
        ''' GetBookId replaces an empty value with CONFIG.SystemConnectionString; every other method
        ''' passes the value through unchanged.
        ''' </summary>
        Private m_ConnectionString As String

        Protected Friend Overridable Function GetInsertScript(ByVal BookInfo As EntityObjects.CLS_BookInfo) As String
            'Declare local variables
            Dim sScript As String = Nothing
            Try
                If BookInfo IsNot Nothing Then
                    With BookInfo
                        ' When HeaderTableName is set, it is written as a quoted literal.
                        ' Otherwise the value is a SQL expression evaluated on the server after
                        ' @cve_bloq has been set. Example: new key 57 with an empty
                        ' HeaderTableName stores tab_enc as dbENC57.
                        Dim cHeaderTableName As String = IIf(Not String.IsNullOrEmpty(.HeaderTableName), String.Format("'{0}'", .HeaderTableName), "'dbENC' + convert(nvarchar(10), @cve_bloq)")
                        ' Built the same way as the header name. With new key 57 and an empty
                        ' DetailTableName, tab_det becomes dbDET57.
                        Dim cDetailTableName As String = IIf(Not String.IsNullOrEmpty(.DetailTableName), String.Format("'{0}'", .DetailTableName), "'dbDET' + convert(nvarchar(10), @cve_bloq)")

                        ' fha_crea, fha_cierr and ult_acc all take getdate(); CloseDate and
                        ' LastModification are not read here. Status Active becomes 'A' and any
                        ' other status becomes 'D'. isMonthlyBook becomes 'Si' or 'No', the other
                        ' flags become 1 or 0, and projectId 0 is stored as NULL. Numeric
                        ' properties are concatenated as they are, and text goes through
                        ' sqlEscape.
                        sScript = "declare @cve_bloq int;" & vbCrLf &
                            "insert into dbConf_Bloq (des_bloq, sobrenombre, nom_largo, cve_doc, fha_crea, fha_cierr, fol_init, fol_act, estatus, ult_pasw, ult_acc, reporte, puesto, blqxmes, repblq, proopc, paropc, proobg, parobg, bookvirtual, areatrabajo, interno, excel, partial1, partial2, partial3, partial4, partial5, list_id1, list_id2, folder, IsForModule,ModuleName, IdObjetoObligatorio, projectId) " &
                            "values ('" & sqlEscape(.Name) & "', '" & sqlEscape(.sobrenombre) & "', '" & sqlEscape(.Description) & "', " & .TemplateId & ", getdate(), getdate(), " &
                            .InitialFolio & ", " & .ActualFolio & ", '" & IIf(.Status = CLS_BookInfo.eStatus.Active, "A", "D") & "', '" & sqlEscape(.LastUser) & "', getdate(), '" &
                            sqlEscape(.Report1) & "', " & .Position & ", '" & IIf(.isMonthlyBook, "Si", "No") & "', '" & sqlEscape(.Report2) & "', '" &
                            sqlEscape(.OptionalProcess) & "', '" & sqlEscape(.OptionalParameters) & "', '" & sqlEscape(.MandatoryProcess) & "', '" & sqlEscape(.MandatoryParameters) & "', " &
                            IIf(.IsVirtualBook, "1", "0") & ", " & IIf(.IsWorkSpace, 1, 0) & ", " & IIf(.IsInternalBook, 1, 0) & ", " & IIf(.IsExcelBook, 1, 0) & ", '" &
                            sqlEscape(.PartialName1) & "', '" & sqlEscape(.PartialName2) & "', '" & sqlEscape(.PartialName3) & "', '" & sqlEscape(.PartialName4) & "', '" & sqlEscape(.PartialName5) & "', " &
                            .TaskList1 & ", " & .TaskList2 & ", '" & sqlEscape(.Folder) & "', " &
                            IIf(.IsForModule, 1, 0) & ", '" & sqlEscape(If(.ModuleName, "")) & "', " & .IdObjetoObligatorio & ", " & IIf(.projectId <> 0, .projectId, "NULL") & " );" & vbCrLf &
                            "set @cve_bloq = scope_identity(); " & vbCrLf &
                            "insert into dbmaestra (cve_bloq, id_doc, tab_enc, tab_det) " &
                            "values(@cve_bloq, " & .TemplateId & ", " & cHeaderTableName & ", " & cDetailTableName & ");" & vbCrLf &
                            "select @cve_bloq;" & vbCrLf

                    End With
                Else
                    ' This is raised inside the Try, so the Catch below wraps it. The caller
                    ' therefore sees the message prefixed with CLS_CONF_BLOQ.GetInsertScript.
                    Throw New Exception("No recibí un objeto de tipo book para poder generar el script de inserción.")
                End If
            Catch ex As Exception
                ' Only the message text moves into the new exception; the original exception is
                ' not attached to it.
                Dim cMsg As String = "CLS_CONF_BLOQ.GetInsertScript: " & ex.Message
                Console.WriteLine(cMsg)
                Throw New Exception(cMsg)
            End Try
            ' This line is reached only after the script has been built, because a missing
            ' BookInfo has already thrown.
            Return sScript
        End Function


        ''' <summary>
        ''' FindBy, SimpleHelp_FindBy and GetNumDocFromFilter read through this property, while the
        ''' other methods read m_ConnectionString directly. Both give the same value.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Only the one-argument GetBookId looks at this. When it is set, that lookup runs through
        ''' the wrapper instead of a connection string. All other methods ignore it.
        ''' </summary>
        Public Property Transaction As CLS_SqlCommandWithTransaction

        ''' <summary>
        ''' If CONFIG is Nothing, the connection string stays Nothing until the property is
        ''' assigned.
        ''' </summary>
        Public Sub New()
            If CONFIG IsNot Nothing Then
                m_ConnectionString = CONFIG.SystemConnectionString
            End If
        End Sub

        ''' <summary>
        ''' Stores the given string as is, with no check for empty.
        ''' </summary>
        Public Sub New(ByVal ConnectionString As String)
            m_ConnectionString = ConnectionString
        End Sub


        Public Function Insert(ByVal BookInfo As CLS_BookInfo) As Integer
            Try
                Dim sScript As String = GetInsertScript(BookInfo)
                ' CInt turns the scalar returned by the batch into the new cve_bloq.
                Return CInt(SqlHelper.ExecuteScalar(sScript, m_ConnectionString))
            Catch ex As Exception
                Dim cMsg As String = String.Format("CLS_Conf_Bloq.Insert: {0}", ex.Message)
                Console.WriteLine(cMsg)
                Throw New Exception(cMsg)
            End Try
        End Function

        ''' <summary>
        ''' Actualiza la información general de un Book en la tabla de Conf_Bloq (empaquetadores)
        ''' </summary>
        Public Function Update(ByVal BookInfo As CLS_BookInfo) As Integer

            Try
                ' When BookInfo is Nothing, no SQL runs and the function returns the Integer
                ' default 0 without raising an error. Insert throws in the same situation.
                If BookInfo IsNot Nothing Then

                    With BookInfo
                        ' Unlike the insert script, this writes CloseDate and LastModification in
                        ' the pattern yyyyMMdd HH:mm:ss; the backslashes make Format emit literal
                        ' colons. It leaves fha_crea, fol_init and fol_act alone. projectId is
                        ' written directly, so 0 stays 0 rather than becoming NULL. A Nothing
                        ' Report1 becomes an empty string.
                        Dim sSql As String = "update dbConf_Bloq set des_bloq = '" & sqlEscape(.Name) &
                            "', sobrenombre = '" & sqlEscape(.sobrenombre) &
                            "', nom_largo = '" & sqlEscape(.Description) &
                            "', cve_doc = " & .TemplateId &
                            ", fha_cierr = '" & Format(.CloseDate, "yyyyMMdd HH\:mm\:ss") &
                            "', estatus = '" & IIf(.Status = CLS_BookInfo.eStatus.Active, "A", "D") &
                            "', ult_pasw = '" & sqlEscape(.LastUser) &
                            "', ult_acc = '" & Format(.LastModification, "yyyyMMdd HH\:mm\:ss") &
                            "', reporte = '" & sqlEscape(If(.Report1, "")) &
                            "', puesto = " & .Position &
                            ", blqxmes = '" & IIf(.isMonthlyBook, "Si", "No") &
                            "', repblq = '" & sqlEscape(.Report2) &
                            "', proopc = '" & sqlEscape(.OptionalProcess) &
                            "', paropc = '" & sqlEscape(.OptionalParameters) &
                            "', proobg = '" & sqlEscape(.MandatoryProcess) &
                            "', parobg = '" & sqlEscape(.MandatoryParameters) &
                            "', bookvirtual = " & IIf(.IsVirtualBook, 1, 0) &
                            ", areatrabajo = " & IIf(.IsWorkSpace, 1, 0) &
                            ", interno = " & IIf(.IsInternalBook, 1, 0) &
                            ", excel = " & IIf(.IsExcelBook, 1, 0) &
                            ", partial1 = '" & sqlEscape(.PartialName1) &
                            "', partial2 = '" & sqlEscape(.PartialName2) &
                            "', partial3 = '" & sqlEscape(.PartialName3) &
                            "', partial4 = '" & sqlEscape(.PartialName4) &
                            "', partial5 = '" & sqlEscape(.PartialName5) &
                            "', list_id1 = " & .TaskList1 &
                            ", list_id2 = " & .TaskList2 &
                            ", folder = '" & sqlEscape(.Folder) &
                            "', IsForModule = " & IIf(.IsForModule, 1, 0) &
                            ", ModuleName= '" & sqlEscape(If(.ModuleName, "")) &
                            "', IdObjetoObligatorio = " & .IdObjetoObligatorio &
                            ", projectId = " & .projectId &
                            "  where cve_bloq = " & .Id & " ; select @@rowcount as Modificados;"

                        ' Assigning to the function name sets the return value. It is the count
                        ' from the trailing select @@rowcount: 1 when Id matched a row, 0 when it
                        ' did not.
                        Update = CInt(SqlHelper.ExecuteScalar(sSql, m_ConnectionString))
                    End With

                End If

            Catch ex As Exception
                ' Wraps the message with this method's name, the same pattern used by Insert and
                ' Delete.
                Dim cMsg As String = String.Format("CLS_Conf_Bloq.Update: {0}", ex.Message)
                Console.WriteLine(cMsg)
                Throw New Exception(cMsg)
            End Try

        End Function


        ''' <summary>
        ''' Removes only the dbConf_Bloq row; the dbmaestra row and the dependent tables are not
        ''' touched here. DeleteLogic is the version that marks the book instead of removing it.
        ''' </summary>
        Public Function Delete(ByVal BookId As Integer) As Integer
            Try
                ' The trailing select returns the rows removed: 1 for an existing BookId, 0
                ' otherwise.
                Dim sSql As String = "delete dbConf_Bloq where cve_bloq = " & BookId & "; select @@rowcount as borrados;"
                Return CInt(SqlHelper.ExecuteScalar(sSql, m_ConnectionString))
            Catch ex As Exception
                Dim cErrorMsg = "CLS_Conf_Bloq.Delete: " & ex.Message
                Console.WriteLine(cErrorMsg)
                Throw New Exception(cErrorMsg)
            End Try
        End Function

        ''' <summary>
        ''' Soft delete, sent as one batch. It removes the Excel import settings, marks the book's
        ''' reports 'D', removes the dbconf_transfvirtual rows, marks the book 'D', and negates
        ''' num_doc in the assembly header table. It returns the row count of the book update only.
        ''' </summary>
        Public Function DeleteLogic(ByVal BookId As Integer) As Integer
            Dim sSql As StringBuilder = New StringBuilder()
            Try

                ' Each piece is added as its own line and ends with a semicolon, so the
                ' StringBuilder produces a valid multi-statement batch.
                sSql.AppendLine("delete from dbExcelImportConf where cve_bloq=" & BookId & ";")
                sSql.AppendLine("update dbconf_reportes set estatus = 'D' where tablero = " & BookId & "; ")
                sSql.AppendLine("delete from dbconf_transfvirtual where ucve_bloq = " & BookId & "; ")

                ' @borrados must be captured right after the book update, because every later
                ' statement resets @@rowcount. If it were read after the assembly update, it would
                ' return that update's count instead.
                sSql.AppendLine("declare @borrados int; update dbconf_bloq set estatus = 'D' where cve_bloq = " & BookId & "; set @borrados = @@rowcount; ")

                ' The assembly header table name is resolved at run time through Functions rather
                ' than written into the SQL.
                Dim cHeaderTableName As String = Functions.GetHeaderTableName("AppExtAssembly_Sist")
                Dim cDetailTableName As String = Functions.GetDetailTableName("AppExtAssembly_Sist")
                ' Multiplying by -1 flips the sign of the document numbers linked to this book, so
                ' num_doc 12 becomes -12. The closing select returns the count captured earlier,
                ' not this update's count.
                sSql.AppendLine(String.Format("update {0} set num_doc = num_doc * -1 where assemblybookid = {1}; select @borrados as borrados;", cHeaderTableName, BookId))

                ' This runs through SQLDisconectedSchema instead of SqlHelper. The scalar returned
                ' is @borrados.
                Return CInt(SQLDisconectedSchema.ExecuteScalar(sSql.ToString(), m_ConnectionString))

            Catch ex As Exception
                Dim cErrorMsg = "CLS_CONF_BLOQ.DeleteLogic: " & ex.Message
                Console.WriteLine(cErrorMsg)
                Throw New Exception(cErrorMsg)
            End Try

        End Function

        ''' <summary>
        ''' Looks the book up by key with no status filter, so books marked 'D' are returned too.
        ''' Returns Nothing when no row matches.
        ''' </summary>
        Public Function GetBook(ByVal BookId As Integer) As CLS_BookInfo
            Dim oBook As CLS_BookInfo = Nothing
            Try

                ' The left join still loads a book that has no dbMaestra row; tab_enc and tab_det
                ' then arrive as DBNull and the mapping turns them into empty strings.
                Dim sSql As String = "select bloq.*, m.tab_enc, m.tab_det from dbConf_Bloq bloq left outer join dbMaestra m on bloq.cve_bloq = m.cve_bloq where bloq.cve_bloq = " & BookId
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(sSql, m_ConnectionString)
                ' Only the first row is mapped, even if the join returns more than one.
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    oBook = GetBook(dt.Rows(0))
                End If
            Catch ex As Exception
                Dim cErrorMsg = "CLS_CONF_BLOQ.GetBook: " & ex.Message
                Console.WriteLine(cErrorMsg)
                Throw New Exception(cErrorMsg)
            End Try
            Return oBook
        End Function


        ''' <summary>
        ''' Exact match on des_bloq, limited to active books. A Nothing name is searched as an empty
        ''' string. Unlike GetBookId, neither side is trimmed before comparing.
        ''' </summary>
        Public Function GetBook(ByVal BookName As String) As CLS_BookInfo
            Dim oBook As CLS_BookInfo = Nothing
            Try

                ' If several active books share the name, the first row the server returns is the
                ' one used.
                Dim sSql As String = "select bloq.*, m.tab_enc, m.tab_det from dbConf_Bloq bloq left outer join dbMaestra m on bloq.cve_bloq = m.cve_bloq where bloq.des_bloq = '" & sqlEscape(If(BookName, "")) & "' and bloq.estatus = 'A'"
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(sSql, m_ConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    oBook = GetBook(dt.Rows(0))
                End If
            Catch ex As Exception
                Dim cErrorMsg = "CLS_CONF_BLOQ.GetBook: " & ex.Message
                Console.WriteLine(cErrorMsg)
                Throw New Exception(cErrorMsg)
            End Try
            Return oBook
        End Function

        ''' <summary>
        ''' Requires every column it reads to be present, including tab_enc and tab_det from the
        ''' join; SimpleHelp_FindBy's three-column rows therefore cannot use it. When a numeric or
        ''' date column is DBNull, that property keeps its CLS_BookInfo default. Text columns become
        ''' empty strings through ToString. A Nothing row throws.
        ''' </summary>
        Public Function GetBook(ByVal Row As DataRow) As CLS_BookInfo
            If Row IsNot Nothing Then
                Dim oBook As New CLS_BookInfo
                With oBook
                    ' Each nullable column is checked with IsDBNull before conversion, because
                    ' CInt and CDate would fail on DBNull.
                    If Not IsDBNull(Row("cve_bloq")) Then .Id = CInt(Row("cve_bloq"))
                    .Name = Row("des_bloq").ToString.Trim
                    .sobrenombre = Row("sobrenombre").ToString.Trim
                    .Description = Row("nom_largo").ToString.Trim
                    If Not IsDBNull(Row("cve_doc")) Then .TemplateId = CInt(Row("cve_doc"))
                    If Not IsDBNull(Row("fha_crea")) Then .CreateDate = CDate(Row("fha_crea"))
                    If Not IsDBNull(Row("fha_cierr")) Then .CloseDate = CDate(Row("fha_cierr"))
                    If Not IsDBNull(Row("fol_init")) Then .InitialFolio = CInt(Row("fol_init"))
                    If Not IsDBNull(Row("fol_act")) Then .ActualFolio = CInt(Row("fol_act"))
                    ' The comparison is trimmed and case-insensitive. Any value other than A or D
                    ' leaves Status at its default.
                    Select Case Row("estatus").ToString.Trim.ToUpper
                        Case "A"
                            .Status = CLS_BookInfo.eStatus.Active
                        Case "D"
                            .Status = CLS_BookInfo.eStatus.Deleted
                    End Select
                    .LastUser = Row("ult_pasw").ToString.Trim
                    If Not IsDBNull(Row("ult_acc")) Then .LastModification = CDate(Row("ult_acc"))
                    .Report1 = Row("reporte").ToString.Trim
                    If Not IsDBNull(Row("puesto")) Then .Position = CInt(Row("puesto"))
                    ' Accepts 'Si' in any case, with surrounding spaces trimmed, so 'SI ' counts.
                    ' Any other value leaves isMonthlyBook at its default instead of setting it to
                    ' False.
                    If Not IsDBNull(Row("blqxmes")) AndAlso Row("blqxmes").ToString.Trim.ToUpper = "SI" Then .isMonthlyBook = True
                    .Report2 = Row("repblq").ToString.Trim
                    .OptionalProcess = Row("proopc").ToString.Trim
                    .OptionalParameters = Row("paropc").ToString.Trim
                    .MandatoryProcess = Row("proobg").ToString.Trim
                    .MandatoryParameters = Row("parobg").ToString.Trim
                    ' Only an exact 1 sets the flag. The next three columns use CBool instead, so
                    ' any nonzero value counts there.
                    If Not IsDBNull(Row("bookvirtual")) AndAlso Row("bookvirtual") = 1 Then .IsVirtualBook = True
                    ' CBool turns 0 into False and any other number into True.
                    If Not IsDBNull(Row("areatrabajo")) Then .IsWorkSpace = CBool(Row("areatrabajo"))
                    If Not IsDBNull(Row("interno")) Then .IsInternalBook = CBool(Row("interno"))
                    If Not IsDBNull(Row("excel")) Then .IsExcelBook = CBool(Row("excel"))
                    .PartialName1 = Row("partial1").ToString.Trim
                    .PartialName2 = Row("partial2").ToString.Trim
                    .PartialName3 = Row("partial3").ToString.Trim
                    .PartialName4 = Row("partial4").ToString.Trim
                    .PartialName5 = Row("partial5").ToString.Trim
                    If Not IsDBNull(Row("list_id1")) Then .TaskList1 = CInt(Row("list_id1"))
                    If Not IsDBNull(Row("list_id2")) Then .TaskList2 = CInt(Row("list_id2"))
                    .Folder = Row("folder").ToString.Trim
                    ' Accepts either a numeric 1 or a Boolean True, so the column can arrive as an
                    ' integer or as a bit.
                    If Not IsDBNull(Row("IsForModule")) AndAlso (Row("IsForModule") = 1 OrElse Row("IsForModule") = True) Then .IsForModule = True
                    ' An empty name read here, when saved again through GetInsertScript, makes it
                    ' derive the dbENC name from the key.
                    .HeaderTableName = Row("tab_enc").ToString.Trim
                    .DetailTableName = Row("tab_det").ToString.Trim
                    .ModuleName = Row("ModuleName").ToString.Trim
                    If Not IsDBNull(Row("IdObjetoObligatorio")) Then .IdObjetoObligatorio = CInt(Row("IdObjetoObligatorio"))

                    ' DBNull becomes 0. This mirrors the insert script, which stores 0 as NULL, so
                    ' 0 survives the round trip.
                    .projectId = If(Row("projectId") Is DBNull.Value, 0, Row("projectId"))
                End With
                Return oBook
            Else
                ' Raised directly, not wrapped. Callers inside a Try, such as FindBy, add their
                ' own prefix.
                Throw New Exception("No recibí los parámetros correctamente.")
            End If
        End Function

        ''' <summary>
        ''' Realiza una búsqueda por Id, LargeDescription y by Description
        ''' </summary>
        Public Function FindBy(ByVal Book As CLS_BookInfo) As List(Of CLS_BookInfo)
            ' Stays Nothing when no row matches, so callers receive Nothing rather than an empty
            ' list.
            Dim Bloqs As List(Of CLS_BookInfo) = Nothing
            Try
                If Book IsNot Nothing Then
                    ' A fresh instance serves as the baseline: each property that differs from its
                    ' default becomes an equality filter. A property set to its default value
                    ' can't be searched. Example: Id 15 with everything else default and Status
                    ' Active gives "where bloq.cve_bloq = 15 and estatus = 'A'".
                    Dim oBookTmp As New CLS_BookInfo
                    Dim sWhereStatement As String = ""

                    ' The prefix bloq. is needed because cve_bloq exists in both joined tables, as
                    ' the ON clause shows.
                    If Book.Id <> oBookTmp.Id Then
                        ' Every filter follows this pattern: " and " is added only when the clause
                        ' already has text.
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "bloq.cve_bloq = " & Book.Id
                        Else
                            sWhereStatement &= " and bloq.cve_bloq = " & Book.Id
                        End If
                    End If
                    If Book.TemplateId <> oBookTmp.TemplateId Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "cve_doc = " & Book.TemplateId
                        Else
                            sWhereStatement &= " and cve_doc = " & Book.TemplateId
                        End If
                    End If
                    ' The comparison ignores case, so a name that differs from the default only in
                    ' letter case is treated as equal and no filter is added.
                    If String.Compare(Book.Name, oBookTmp.Name, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "des_bloq = '" & sqlEscape(Book.Name) & "'"
                        Else
                            sWhereStatement &= " and des_bloq = '" & sqlEscape(Book.Name) & "'"
                        End If
                    End If
                    ' The status filter is added no matter what, so results are always limited to
                    ' 'A' or 'D'. Any status other than Active searches for 'D'.
                    If sWhereStatement.Trim = String.Empty Then
                        sWhereStatement &= "estatus = '" & IIf(Book.Status = CLS_BookInfo.eStatus.Active, "A", "D") & "'"
                    Else
                        sWhereStatement &= " and estatus = '" & IIf(Book.Status = CLS_BookInfo.eStatus.Active, "A", "D") & "'"
                    End If
                    ' Numeric filters are concatenated without quotes. Text filters are quoted and
                    ' pass through sqlEscape.
                    If Book.ActualFolio <> oBookTmp.ActualFolio Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "fol_act = " & Book.ActualFolio
                        Else
                            sWhereStatement &= " and fol_act = " & Book.ActualFolio
                        End If
                    End If
                    If Book.InitialFolio <> oBookTmp.InitialFolio Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "fol_init = " & Book.InitialFolio
                        Else
                            sWhereStatement &= " and fol_init = " & Book.InitialFolio
                        End If
                    End If
                    If Book.TaskList1 <> oBookTmp.TaskList1 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "list_id1 = " & Book.TaskList1
                        Else
                            sWhereStatement &= " and list_id1 = " & Book.TaskList1
                        End If
                    End If
                    If Book.TaskList2 <> oBookTmp.TaskList2 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "list_id2 = " & Book.TaskList2
                        Else
                            sWhereStatement &= " and list_id2 = " & Book.TaskList2
                        End If
                    End If
                    If String.Compare(Book.Description, oBookTmp.Description, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "nom_largo = '" & sqlEscape(Book.Description) & "'"
                        Else
                            sWhereStatement &= " and nom_largo = '" & sqlEscape(Book.Description) & "'"
                        End If
                    End If
                    If String.Compare(Book.MandatoryParameters, oBookTmp.MandatoryParameters, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "parobg = '" & sqlEscape(Book.MandatoryParameters) & "'"
                        Else
                            sWhereStatement &= " and parobg = '" & sqlEscape(Book.MandatoryParameters) & "'"
                        End If
                    End If
                    If String.Compare(Book.OptionalParameters, oBookTmp.OptionalParameters, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "paropc = '" & sqlEscape(Book.OptionalParameters) & "'"
                        Else
                            sWhereStatement &= " and paropc = '" & sqlEscape(Book.OptionalParameters) & "'"
                        End If
                    End If
                    If String.Compare(Book.PartialName1, oBookTmp.PartialName1, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "partial1 = '" & sqlEscape(Book.PartialName1) & "'"
                        Else
                            sWhereStatement &= " and partial1 = '" & sqlEscape(Book.PartialName1) & "'"
                        End If
                    End If
                    If String.Compare(Book.PartialName2, oBookTmp.PartialName2, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "partial2 = '" & sqlEscape(Book.PartialName2) & "'"
                        Else
                            sWhereStatement &= " and partial2 = '" & sqlEscape(Book.PartialName2) & "'"
                        End If
                    End If
                    If String.Compare(Book.PartialName3, oBookTmp.PartialName3, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "partial3 = '" & sqlEscape(Book.PartialName3) & "'"
                        Else
                            sWhereStatement &= " and partial3 = '" & sqlEscape(Book.PartialName3) & "'"
                        End If
                    End If
                    If String.Compare(Book.PartialName4, oBookTmp.PartialName4, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "partial4 = '" & sqlEscape(Book.PartialName4) & "'"
                        Else
                            sWhereStatement &= " and partial4 = '" & sqlEscape(Book.PartialName4) & "'"
                        End If
                    End If
                    If String.Compare(Book.PartialName5, oBookTmp.PartialName5, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "partial5 = '" & sqlEscape(Book.PartialName5) & "'"
                        Else
                            sWhereStatement &= " and partial5 = '" & sqlEscape(Book.PartialName5) & "'"
                        End If
                    End If
                    If String.Compare(Book.MandatoryProcess, oBookTmp.MandatoryProcess, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "proobg = '" & sqlEscape(Book.MandatoryProcess) & "'"
                        Else
                            sWhereStatement &= " and proobg = '" & sqlEscape(Book.MandatoryProcess) & "'"
                        End If
                    End If
                    If String.Compare(Book.OptionalProcess, oBookTmp.OptionalProcess, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "proopc = '" & sqlEscape(Book.OptionalProcess) & "'"
                        Else
                            sWhereStatement &= " and proopc = '" & sqlEscape(Book.OptionalProcess) & "'"
                        End If
                    End If
                    ' Position is compared against the default in the same way; a Position equal
                    ' to the default value adds no filter.
                    If Book.Position <> oBookTmp.Position Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "puesto = " & Book.Position
                        Else
                            sWhereStatement &= " and puesto = " & Book.Position
                        End If
                    End If
                    If String.Compare(Book.Report2, oBookTmp.Report2, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "repblq = '" & sqlEscape(Book.Report2) & "'"
                        Else
                            sWhereStatement &= " and repblq = '" & sqlEscape(Book.Report2) & "'"
                        End If
                    End If
                    If String.Compare(Book.Report1, oBookTmp.Report1, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "reporte = '" & sqlEscape(Book.Report1) & "'"
                        Else
                            sWhereStatement &= " and reporte = '" & sqlEscape(Book.Report1) & "'"
                        End If
                    End If
                    If String.Compare(Book.LastUser, oBookTmp.LastUser, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "ult_pasw = '" & sqlEscape(Book.LastUser) & "'"
                        Else
                            sWhereStatement &= " and ult_pasw = '" & sqlEscape(Book.LastUser) & "'"
                        End If
                    End If
                    If String.Compare(Book.Folder, oBookTmp.Folder, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "folder = '" & sqlEscape(Book.Folder) & "'"
                        Else
                            sWhereStatement &= " and folder = '" & sqlEscape(Book.Folder) & "'"
                        End If
                    End If

                    ' Because the status filter is always present, a where clause is always
                    ' produced in practice.
                    If sWhereStatement.Trim <> String.Empty Then sWhereStatement = " where " & sWhereStatement
                    ' Reuses the same column set as GetBook, so every row can go through
                    ' GetBook(DataRow).
                    Dim bSql As String = "select bloq.*, m.tab_enc, m.tab_det from dbConf_Bloq bloq left outer join dbMaestra m on bloq.cve_bloq = m.cve_bloq " & sWhereStatement
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable(bSql, ConnectionString)

                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        Dim oListOfBloqs As New List(Of CLS_BookInfo)
                        ' Rows are mapped in the order the server returns them; the query has no
                        ' order by.
                        For Each dRow As DataRow In dt.Rows
                            Dim oBook As CLS_BookInfo = GetBook(dRow)
                            If oBook IsNot Nothing Then oListOfBloqs.Add(oBook)
                        Next
                        Bloqs = oListOfBloqs
                    End If
                Else
                    ' Raised inside the Try, so the caller sees it prefixed with
                    ' CLS_CONF_BLOQ.FindBy.
                    Throw New Exception("El objeto que se recibió no contiene referencia a objeto Conf_Bloq")
                End If
            Catch ex As Exception
                Dim cError As String = String.Format("CLS_CONF_BLOQ.FindBy: {0}", ex.Message)
                Console.WriteLine(cError)
                Throw New Exception(cError)
            End Try
            Return Bloqs
        End Function

        ''' <summary>
        ''' Realiza una búsqueda por Id, LargeDescription y by Description
        ''' </summary>
        Public Function SimpleHelp_FindBy(ByVal Book As CLS_BookInfo) As List(Of CLS_BookInfo)
            ' Builds the same filters as FindBy but returns lightweight objects that carry only
            ' Id, Name and TemplateId. Returns Nothing when no row matches.
            Dim Bloqs As List(Of CLS_BookInfo) = Nothing
            Try
                If Book IsNot Nothing Then
                    ' The default baseline works exactly as it does in FindBy.
                    Dim oBookTmp As New CLS_BookInfo
                    Dim sWhereStatement As String = ""

                    ' Written without a table prefix because this query reads a single table and
                    ' has no join.
                    If Book.Id <> oBookTmp.Id Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "cve_bloq = " & Book.Id
                        Else
                            sWhereStatement &= " and cve_bloq = " & Book.Id
                        End If
                    End If
                    If Book.TemplateId <> oBookTmp.TemplateId Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "cve_doc = " & Book.TemplateId
                        Else
                            sWhereStatement &= " and cve_doc = " & Book.TemplateId
                        End If
                    End If
                    If String.Compare(Book.Name, oBookTmp.Name, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "des_bloq = '" & sqlEscape(Book.Name) & "'"
                        Else
                            sWhereStatement &= " and des_bloq = '" & sqlEscape(Book.Name) & "'"
                        End If
                    End If
                    If sWhereStatement.Trim = String.Empty Then
                        ' Uses If rather than IIf; the resulting 'A' or 'D' is the same.
                        sWhereStatement &= "estatus = '" & If(Book.Status = CLS_BookInfo.eStatus.Active, "A", "D") & "'"
                    Else
                        sWhereStatement &= " and estatus = '" & If(Book.Status = CLS_BookInfo.eStatus.Active, "A", "D") & "'"
                    End If
                    If Book.ActualFolio <> oBookTmp.ActualFolio Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "fol_act = " & Book.ActualFolio
                        Else
                            sWhereStatement &= " and fol_act = " & Book.ActualFolio
                        End If
                    End If
                    If Book.InitialFolio <> oBookTmp.InitialFolio Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "fol_init = " & Book.InitialFolio
                        Else
                            sWhereStatement &= " and fol_init = " & Book.InitialFolio
                        End If
                    End If
                    If Book.TaskList1 <> oBookTmp.TaskList1 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "list_id1 = " & Book.TaskList1
                        Else
                            sWhereStatement &= " and list_id1 = " & Book.TaskList1
                        End If
                    End If
                    If Book.TaskList2 <> oBookTmp.TaskList2 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "list_id2 = " & Book.TaskList2
                        Else
                            sWhereStatement &= " and list_id2 = " & Book.TaskList2
                        End If
                    End If
                    If String.Compare(Book.Description, oBookTmp.Description, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "nom_largo = '" & sqlEscape(Book.Description) & "'"
                        Else
                            sWhereStatement &= " and nom_largo = '" & sqlEscape(Book.Description) & "'"
                        End If
                    End If
                    If String.Compare(Book.MandatoryParameters, oBookTmp.MandatoryParameters, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "parobg = '" & sqlEscape(Book.MandatoryParameters) & "'"
                        Else
                            sWhereStatement &= " and parobg = '" & sqlEscape(Book.MandatoryParameters) & "'"
                        End If
                    End If
                    If String.Compare(Book.OptionalParameters, oBookTmp.OptionalParameters, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "paropc = '" & sqlEscape(Book.OptionalParameters) & "'"
                        Else
                            sWhereStatement &= " and paropc = '" & sqlEscape(Book.OptionalParameters) & "'"
                        End If
                    End If
                    If String.Compare(Book.PartialName1, oBookTmp.PartialName1, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "partial1 = '" & sqlEscape(Book.PartialName1) & "'"
                        Else
                            sWhereStatement &= " and partial1 = '" & sqlEscape(Book.PartialName1) & "'"
                        End If
                    End If
                    If String.Compare(Book.PartialName2, oBookTmp.PartialName2, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "partial2 = '" & sqlEscape(Book.PartialName2) & "'"
                        Else
                            sWhereStatement &= " and partial2 = '" & sqlEscape(Book.PartialName2) & "'"
                        End If
                    End If
                    If String.Compare(Book.PartialName3, oBookTmp.PartialName3, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "partial3 = '" & sqlEscape(Book.PartialName3) & "'"
                        Else
                            sWhereStatement &= " and partial3 = '" & sqlEscape(Book.PartialName3) & "'"
                        End If
                    End If
                    If String.Compare(Book.PartialName4, oBookTmp.PartialName4, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "partial4 = '" & sqlEscape(Book.PartialName4) & "'"
                        Else
                            sWhereStatement &= " and partial4 = '" & sqlEscape(Book.PartialName4) & "'"
                        End If
                    End If
                    If String.Compare(Book.PartialName5, oBookTmp.PartialName5, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "partial5 = '" & sqlEscape(Book.PartialName5) & "'"
                        Else
                            sWhereStatement &= " and partial5 = '" & sqlEscape(Book.PartialName5) & "'"
                        End If
                    End If
                    If String.Compare(Book.MandatoryProcess, oBookTmp.MandatoryProcess, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "proobg = '" & sqlEscape(Book.MandatoryProcess) & "'"
                        Else
                            sWhereStatement &= " and proobg = '" & sqlEscape(Book.MandatoryProcess) & "'"
                        End If
                    End If
                    If String.Compare(Book.OptionalProcess, oBookTmp.OptionalProcess, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "proopc = '" & sqlEscape(Book.OptionalProcess) & "'"
                        Else
                            sWhereStatement &= " and proopc = '" & sqlEscape(Book.OptionalProcess) & "'"
                        End If
                    End If
                    If Book.Position <> oBookTmp.Position Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "puesto = " & Book.Position
                        Else
                            sWhereStatement &= " and puesto = " & Book.Position
                        End If
                    End If
                    If String.Compare(Book.Report2, oBookTmp.Report2, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "repblq = '" & sqlEscape(Book.Report2) & "'"
                        Else
                            sWhereStatement &= " and repblq = '" & sqlEscape(Book.Report2) & "'"
                        End If
                    End If
                    If String.Compare(Book.Report1, oBookTmp.Report1, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "reporte = '" & sqlEscape(Book.Report1) & "'"
                        Else
                            sWhereStatement &= " and reporte = '" & sqlEscape(Book.Report1) & "'"
                        End If
                    End If
                    If String.Compare(Book.LastUser, oBookTmp.LastUser, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "ult_pasw = '" & sqlEscape(Book.LastUser) & "'"
                        Else
                            sWhereStatement &= " and ult_pasw = '" & sqlEscape(Book.LastUser) & "'"
                        End If
                    End If
                    If String.Compare(Book.Folder, oBookTmp.Folder, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "folder = '" & sqlEscape(Book.Folder) & "'"
                        Else
                            sWhereStatement &= " and folder = '" & sqlEscape(Book.Folder) & "'"
                        End If
                    End If
                    ' ModuleName can be filtered here, but FindBy has no ModuleName filter.
                    If String.Compare(Book.ModuleName, oBookTmp.ModuleName, True) <> 0 Then
                        If sWhereStatement.Trim = String.Empty Then
                            sWhereStatement &= "ModuleName = '" & sqlEscape(Book.ModuleName) & "'"
                        Else
                            sWhereStatement &= " and ModuleName = '" & sqlEscape(Book.ModuleName) & "'"
                        End If
                    End If

                    ' As in FindBy, the status filter is always present, so a where clause is
                    ' always produced.
                    If sWhereStatement.Trim <> String.Empty Then sWhereStatement = " where " & sWhereStatement
                    ' Only three columns are selected, so rows are mapped inline below rather than
                    ' through GetBook(DataRow).
                    Dim bSql As String = "select cve_bloq, des_bloq, cve_doc from dbConf_Bloq " & sWhereStatement
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable(bSql, ConnectionString)

                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        Dim oListOfBloqs As New List(Of CLS_BookInfo)
                        For Each Row As DataRow In dt.Rows
                            ' All properties other than Id, Name and TemplateId keep their
                            ' CLS_BookInfo defaults.
                            Dim oBook As New CLS_BookInfo
                            With oBook
                                .Id = CInt(Row("cve_bloq"))
                                .Name = Row("des_bloq").ToString.Trim
                                .TemplateId = CInt(Row("cve_doc"))
                            End With
                            oListOfBloqs.Add(oBook)
                        Next
                        Bloqs = oListOfBloqs
                    End If
                Else
                    Throw New Exception("El objeto que se recibió no contiene referencia a objeto Conf_Bloq")
                End If
            Catch ex As Exception
                Dim cError As String = String.Format("CLS_CONF_BLOQ.SimpleHelp_findBy: {0}", ex.Message)
                Console.WriteLine(cError)
                Throw New Exception(cError)
            End Try
            Return Bloqs
        End Function

        ''' <summary>
        ''' Returns a flat report of active books with fol_init above 0. Each book's name, template,
        ''' table names, current folio, attached file and a sortable type label are joined from the
        ''' related tables.
        ''' </summary>
        Public Function GetBookSimpleReport() As DataTable
            Dim result As DataTable = Nothing
            Try
                ' A non-empty sobrenombre replaces des_bloq, because nullif turns '' into NULL and
                ' isnull then falls back. The case takes the first match, so a book with excel 1
                ' and blqxmes 'Si' is labelled '02_Imp. Excel'. The like pattern matches names
                ' that start with a digit and contain an underscore later, such as '9A_X'. A book
                ' with several attached files appears once per file.
                Dim sSql As String = "select b.cve_bloq, isnull(nullif(b.sobrenombre, ''), b.des_bloq) as des_bloq, b.nom_largo, case when b.projectId > 0 then '' else t.desc_doc end as desc_doc, m.tab_enc, m.tab_det, b.fol_act, " & vbCrLf &
                     "case" & vbCrLf &
                     "when b.excel = 1 then '02_Imp. Excel'" & vbCrLf &
                     "when b.interno = 1 then '07_Interno'" & vbCrLf &
                     "when b.areatrabajo = 1 then '06_Workspace'" & vbCrLf &
                     "when b.bookvirtual = 1 then '05_Virtual'" & vbCrLf &
                     "when b.blqxmes = 'Si' then '04_Mensual'" & vbCrLf &
                     "when b.IsForModule = 1 then '03_DeLosModulos'" & vbCrLf &
                     "when b.des_bloq like '[0-9]%[_]%' then '08_Externo'" & vbCrLf &
                     "else '01_Usuario' " & vbCrLf &
                     "end as booktype, " & vbCrLf &
                     "f.filename, b.ModuleName, " & vbCrLf &
                     "b.projectId " & vbCrLf &
                     "from dbconf_bloq b " & vbCrLf &
                     "left outer join dbmaestra m on b.cve_bloq = m.cve_bloq " & vbCrLf &
                     "left outer join dbconf_doc t on b.cve_doc = t.cve_doc " & vbCrLf &
                     "left outer join dbfilesattach f on (b.cve_bloq = f.idsec and programsec = 'dbconf_bloq') " & vbCrLf &
                     "where b.estatus = 'A' and fol_init > 0;"

                ' Runs through SQLDisconectedSchema, the same path DeleteLogic uses.
                result = SQLDisconectedSchema.ExecuteDatatable(sSql, m_ConnectionString)

            Catch ex As Exception
                ' Logs the error and rethrows the same exception object without adding a prefix,
                ' unlike the other wrapped methods.
                Console.WriteLine(String.Format("CLS_CONF_BLOQ.GetBookSimpleReport: {0}", ex.Message))
                Throw ex
            End Try
            Return result
        End Function


        ''' <summary>
        ''' Obtiene la tabla con los libros para los simpleHelp de TaskListItem
        ''' </summary>
        Public Function GetSimpleHelpTable(Optional ConnectionString As String = "") As DataTable
            ' Inside this method, the parameter ConnectionString shadows the property with the
            ' same name. The type labels differ from GetBookSimpleReport, and there is no fol_init
            ' filter. sobrenombre replaces des_bloq when it is not empty.
            Dim sSql As String = "Select cve_bloq, isnull(nullif(sobrenombre, ''), des_bloq) as des_bloq, nom_largo, cve_doc, " & vbCrLf &
                                 "case" & vbCrLf &
                                 "when excel = 1 then '02_BooksImp. Excel'" & vbCrLf &
                                 "when interno = 1 then '07_BooksInternos'" & vbCrLf &
                                 "when areatrabajo = 1 then '06_Workspace'" & vbCrLf &
                                 "when bookvirtual = 1 then '05_BooksVirtuales'" & vbCrLf &
                                 "when blqxmes = 'Si' then '04_BooksMensuales'" & vbCrLf &
                                 "when IsForModule = 1 then '03_BooksDeLosModulos'" & vbCrLf &
                                 "when des_bloq like '[0-9]%[_]%' then '08_BooksExternos'" & vbCrLf &
                                 "else '01_BooksDeUsuario' " & vbCrLf &
                                 "end as booktype " & vbCrLf &
                                 "from dbconf_bloq where estatus = 'A';"

            ' An empty or omitted argument falls back to the instance's m_ConnectionString.
            If String.IsNullOrEmpty(ConnectionString) Then
                Return SqlHelper.ExecuteDatatable(sSql, m_ConnectionString)
            Else
                Return SqlHelper.ExecuteDatatable(sSql, ConnectionString)
            End If

        End Function

        ''' <summary>
        ''' Lists the active books for one template. It returns the raw des_bloq with no sobrenombre
        ''' substitution.
        ''' </summary>
        Public Function GetSimpleHelpTable(ByVal TemplateId As Integer) As DataTable
            ' This case has no branch for names starting with a digit, so such a book with no
            ' other flag is labelled '01_BooksDeUsuario'.
            Dim sSql As String = String.Format("Select cve_bloq, des_bloq, nom_largo,cve_doc, " & vbCrLf &
                                               "case" & vbCrLf &
                                               "when excel = 1 then '02_BooksImp. Excel'" & vbCrLf &
                                               "when interno = 1 then '07_BooksInternos'" & vbCrLf &
                                               "when areatrabajo = 1 then '06_Workspace'" & vbCrLf &
                                               "when bookvirtual = 1 then '05_BooksVirtuales'" & vbCrLf &
                                               "when blqxmes = 'Si' then '04_BooksMensuales'" & vbCrLf &
                                               "when IsForModule = 1 then '03_BooksDeLosModulos'" & vbCrLf &
                                               "else '01_BooksDeUsuario' " & vbCrLf &
                                               "end as booktype " & vbCrLf &
                                               "from dbconf_bloq where estatus = 'A' and cve_doc = {0};", TemplateId)

            Return SqlHelper.ExecuteDatatable(sSql, m_ConnectionString)

        End Function

        ''' <summary>
        ''' Returns the key of the active book with this name. An empty or Nothing name throws
        ''' directly, without console logging.
        ''' </summary>
        Public Function GetBookId(ByVal BookName As String) As Integer
            GetBookId = 0
            If Not String.IsNullOrEmpty(BookName) Then
                ' The input is trimmed and the column goes through rtrim, so trailing spaces on
                ' either side are ignored while leading spaces still count. Example: input '
                ' Ventas ' matches a stored 'Ventas  '.
                Dim sSql As String = String.Format("select cve_bloq from dbconf_bloq where rtrim(des_bloq) = '{0}' and estatus = 'A';", sqlEscape(BookName.Trim()))

                ' With a transaction wrapper set, the lookup runs through it instead of through a
                ' connection string.
                If Transaction Is Nothing Then
                    ' An empty m_ConnectionString falls back to CONFIG.SystemConnectionString, so
                    ' CONFIG must be set in that case.
                    GetBookId = SqlHelper.ExecuteScalar(sSql, If(String.IsNullOrEmpty(m_ConnectionString), CONFIG.SystemConnectionString, m_ConnectionString))
                Else
                    GetBookId = Transaction.ExecuteScalar(sSql)
                End If

            Else
                Throw New Exception("CLS_CONF_BLOQ: No recibí los parámetros correctamente.")
            End If
        End Function
        ''' <summary>
        ''' Obtiene el Id de un Book a partir de los parámetros ConnectionString especificado en el Metodo
        ''' </summary>
        Public Function GetBookId(ByVal BookName As String, pConnectionString As String) As Integer
            ' Starts at 0, which is the return value unless the lookup assigns one.
            GetBookId = 0
            If Not String.IsNullOrEmpty(BookName) Then
                Dim sSql As String = String.Format("select cve_bloq from dbconf_bloq where rtrim(des_bloq) = '{0}' and estatus = 'A';", sqlEscape(BookName.Trim()))
                ' Always uses the connection string passed in, and ignores both Transaction and
                ' m_ConnectionString.
                GetBookId = SqlHelper.ExecuteScalar(sSql, pConnectionString)
            Else
                Throw New Exception("CLS_CONF_BLOQ: No recibí los parámetros correctamente.")
            End If
        End Function

        ''' <summary>
        ''' Reads the highest cve_bloq and adds one, so a maximum of 120 gives 121.
        ''' </summary>
        Public Function GetNextAvailableBookId() As Integer
            Dim sSql As String = "select top 1 cve_bloq from dbconf_bloq order by cve_bloq desc"
            Dim cve_bloq As Integer = SqlHelper.ExecuteScalar(sSql, m_ConnectionString)

            ' Insert does not use this value; its key comes from scope_identity in
            ' GetInsertScript.
            Return cve_bloq + 1
        End Function


        ''' <summary>
        ''' Obtiene el número de documento1 (número de folio de libro) a partir de algún WHERE generado con una consulta por QUERYFILTER
        ''' </summary>
        Public Function GetNumDocFromFilter(ByVal BookId As Integer, ByVal FilterString As String) As Integer

            ' The header table is found through Functions by book key. An empty result throws,
            ' with the book key in the message.
            Dim cTableName As String = Functions.GetHeaderTableName(BookId)
            If String.IsNullOrEmpty(cTableName) Then Throw New Exception(String.Format("No encontré la tabla de encabezado del book [{0}].", BookId))

            ' FilterString is wrapped in parentheses so that an OR inside it cannot escape the
            ' num_doc condition. Example: "a = 1 or b = 2" becomes "where (a = 1 or b = 2) and
            ' num_doc > 0", which excludes rows whose num_doc is zero or negative.
            Dim sSql As String = String.Format("select num_doc from {0} where ({1}) and num_doc > 0;", cTableName, FilterString)
            ' Returns the first num_doc the server gives back; the query has no order by.
            Return SqlHelper.ExecuteScalar(sSql, ConnectionString)

        End Function

    End Class

End Namespace
