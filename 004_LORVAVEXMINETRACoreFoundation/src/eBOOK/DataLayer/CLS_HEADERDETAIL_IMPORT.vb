' Stores and applies a header/detail import configuration: the book that supplies headers, the
' book that supplies details, the book that receives them, and a list of field mappings. Insert,
' Update, DeleteLogic, GetConfig and FindBy keep this configuration in the header and detail
' tables registered for BookName. They find those tables through dbMaestra and dbconf_bloq or the
' Functions helpers before building each SQL batch. UpdateBook then uses a loaded configuration to
' copy rows from the source books into the import book in one transaction. Records hidden by
' DeleteLogic carry a negative num_doc, and the listing queries only return num_doc > 0.
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA


Namespace eBOOK.DataLayer

    ''' <summary>
    ''' One instance is one stored configuration: m_Id is its num_doc in the configuration header
    ''' table, and the three book numbers are matched against dbconf_bloq.cve_bloq by the report and
    ''' fol_act queries.
    ''' </summary>
    Public Class CLS_HEADERDETAIL_IMPORT

        Implements IMINETRA_DATA

        ''' <summary>
        ''' Value of dbconf_bloq.des_bloq that identifies the internal book holding these
        ''' configurations; every query that needs the configuration's own header or detail table
        ''' resolves it from this name.
        ''' </summary>
        Public Const BookName As String = "HdrDetImport_Sist"

        ''' <summary>
        ''' num_doc of the configuration header row; it stays 0 until GetConfig loads a row, and a
        ''' negative value marks a logically deleted record.
        ''' </summary>
        Private m_Id As Integer
        Private m_HeaderBook As Integer
        Private m_DetailBook As Integer
        Private m_ImportBook As Integer
        ''' <summary>
        ''' Mapping rows; each ConfigType is HEADER, DETAIL or RELATIONSHIP as UpdateBook reads
        ''' them, and other values are stored but ignored there.
        ''' </summary>
        Private m_FieldConfig As List(Of CLS_HeaderDetailImportFieldConfiguration)

        Public Property Id() As Integer
            Get
                Return m_Id
            End Get
            Set(ByVal Value As Integer)
                m_Id = Value
            End Set
        End Property

        Public Property HeaderBook() As Integer
            Get
                Return m_HeaderBook
            End Get
            Set(value As Integer)
                m_HeaderBook = value
            End Set
        End Property

        Public Property DetailBook() As Integer
            Get
                Return m_DetailBook
            End Get
            Set(value As Integer)
                m_DetailBook = value
            End Set
        End Property

        Public Property ImportBook() As Integer
            Get
                Return m_ImportBook
            End Get
            Set(value As Integer)
                m_ImportBook = value
            End Set
        End Property

        Public Property FieldConfig() As List(Of CLS_HeaderDetailImportFieldConfiguration)
            Get
                Return m_FieldConfig
            End Get
            Set(value As List(Of CLS_HeaderDetailImportFieldConfiguration))
                m_FieldConfig = value
            End Set
        End Property

        ''' <summary>
        ''' Leaves every field at its default (zeros and Nothing), which FindBy relies on as the "no
        ''' filter" reference.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Loads the stored configuration straight away, so constructing with an Id runs two
        ''' queries and throws if the configuration tables cannot be found.
        ''' </summary>
        Public Sub New(Id As Integer)
            GetConfig(Id)
        End Sub

        ''' <summary>
        ''' Saves a new configuration and returns its num_doc. The header row takes the book's
        ''' current fol_act as num_doc, and each non-null mapping adds one detail row tied to it.
        ''' Example: with fol_act = 15 the new record gets num_doc 15, fol_act becomes 16, and 15 is
        ''' returned.
        ''' </summary>
        Public Function Insert() As Integer Implements IMINETRA_DATA.Insert
            Dim Res As Integer
            Dim Q As String
            Dim Tbl As DataTable
            Dim TbEnc As String = ""
            Dim TbDet As String = ""
            Dim Usr As String = ""

            Try

                If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.SystemConnectionString.Trim <> String.Empty Then

                    ' Resolves the header (tab_enc) and detail (tab_det) table names registered
                    ' for this internal, active book; only the first row is used.
                    Q = "select m.tab_enc, m.tab_det from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = '" & BookName & "' and interno = 1 and estatus = 'A';"

                    Tbl = DataAccess.SqlHelper.ExecuteDatatable(Q, [GLOBAL].CONFIG.SystemConnectionString)
                    If Not Tbl Is Nothing AndAlso Tbl.Rows.Count > 0 Then
                        TbEnc = Tbl.Rows(0)("tab_enc").ToString.Trim
                        TbDet = Tbl.Rows(0)("tab_det").ToString.Trim

                        If Not [GLOBAL].gUsuario Is Nothing Then
                            If [GLOBAL].gUsuario.Login.Trim <> String.Empty Then
                                ' The user's initials are stored with single quotes doubled,
                                ' because the value is spliced into the SQL text below; when no
                                ' one is logged in, an empty string is stored.
                                Usr = Replace([GLOBAL].gUsuario.Iniciales, "'", "''")
                            End If
                        End If

                        If TbEnc.Trim <> String.Empty AndAlso TbDet.Trim <> String.Empty Then

                            ' The select with updlock and holdlock runs inside the transaction
                            ' added further down, so a concurrent Insert waits on the dbconf_bloq
                            ' row until this batch commits and cannot read the same fol_act.
                            Q = "declare @num_doc numeric(18,0) ;" & vbCrLf &
                                "declare @cve_enc numeric(18,0) ;" & vbCrLf &
                                "declare @cve_bloq numeric(18,0) ;" & vbCrLf &
                                "select @cve_bloq = cve_bloq, @num_doc = fol_act from dbconf_bloq with (updlock, holdlock) where des_bloq = '" & BookName & "' and estatus = 'A' and interno = 1; " & vbCrLf

                            ' @@identity right after the header insert gives the new header's
                            ' cve_enc, which every detail row below needs as its link.
                            Q += "insert into " & TbEnc & "(cve_bloq, num_doc, fha_alta, usuario, HeaderBook, DetailBook, ImportBook) values " &
                                    "(@cve_bloq, @num_doc, getdate(), '" & Usr & "', " & m_HeaderBook & ", " & m_DetailBook & ", " & m_ImportBook & "); " & vbCrLf &
                                    "select @cve_enc = @@identity ;" & vbCrLf

                            ' With no mappings, only the header row is written; null entries in
                            ' the list are skipped.
                            If Not m_FieldConfig Is Nothing AndAlso m_FieldConfig.Count > 0 Then
                                For Each F As CLS_HeaderDetailImportFieldConfiguration In m_FieldConfig
                                    If Not F Is Nothing Then
                                        With F
                                            Q += "insert into " & TbDet & " (cve_bloq, cve_enc, num_doc, fha_alta, usuario, configtype, sourcefield, targetfield) " &
                                                "values (@cve_bloq, @cve_enc, @num_doc, getdate(), '" & Usr & "', '" & Funciones.sqlEscape(.ConfigType) & "', '" & Funciones.sqlEscape(.SourceField) & "', '" & Funciones.sqlEscape(.TargetField) & "'); " & vbCrLf
                                        End With

                                    End If
                                Next
                            End If

                            ' Advancing fol_act after the inserts means the number just used is
                            ' not handed out again.
                            Q += "update dbconf_bloq set fol_act = fol_act + 1 where cve_bloq = @cve_bloq ;" & vbCrLf
                            ' The variable assignments produce no result sets, so this select is
                            ' the only value ExecuteScalar can return.
                            Q += "select @num_doc ; " & vbCrLf

                            ' With xact_abort on, any runtime error rolls back the whole batch, so
                            ' header, details and counter change together or not at all.
                            Q = "set xact_abort on; " & vbCrLf & "begin tran " & vbCrLf & Q & " commit tran"
                            Res = DataAccess.SqlHelper.ExecuteScalar(Q, [GLOBAL].CONFIG.SystemConnectionString)
                            Return Res
                        Else
                            Console.WriteLine("No encontré la información de encabezado y detalle.")
                            Throw New Exception("CLS_HEADERDETAIL_IMPORT.Insert: No encontré la información de encabezado y detalle.")
                        End If
                    Else
                        Console.WriteLine("No encontré la información de encabezado y detalle.")
                        Throw New Exception("CLS_HEADERDETAIL_IMPORT.Insert: No encontré la información de encabezado y detalle.")
                    End If
                Else
                    Console.WriteLine("No recibí los parametros de conexión (CONFIG).")
                    Throw New Exception("CLS_HEADERDETAIL_IMPORT.Insert: No recibí los parametros de conexión (CONFIG).")
                End If

            Catch ex As Exception
                Console.WriteLine("CLS_HEADERDETAIL_IMPORT.Insert: " & ex.Message)
                Throw ex
            End Try

        End Function

        ''' <summary>
        ''' Rewrites the header of the record with number |m_Id| and replaces all of its mapping
        ''' rows. The return value is the number of header rows updated, so 0 means no positive
        ''' record with that number exists. The stored num_doc is set to m_Id itself, so a negative
        ''' m_Id writes the record back with a negative number.
        ''' </summary>
        Public Function Update() As Integer Implements IMINETRA_DATA.Update
            Try
                Dim Tot As Integer
                Dim Q As String
                Dim Tb As DataTable
                Dim TbEnc, TbDet As String
                Dim Usr As String = ""

                If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.SystemConnectionString.Trim <> String.Empty Then

                    Q = "select m.tab_enc, m.tab_det from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = '" & BookName & "' and interno = 1 and estatus = 'A';"

                    Tb = DataAccess.SqlHelper.ExecuteDatatable(Q, [GLOBAL].CONFIG.SystemConnectionString)

                    If Not Tb Is Nothing AndAlso Tb.Rows.Count > 0 Then
                        TbEnc = Tb.Rows(0)("tab_enc").ToString.Trim
                        TbDet = Tb.Rows(0)("tab_det").ToString.Trim

                        If Not [GLOBAL].gUsuario Is Nothing Then
                            If [GLOBAL].gUsuario.Login.Trim <> String.Empty Then
                                Usr = Replace([GLOBAL].gUsuario.Iniciales, "'", "''")
                            End If
                        End If

                        If TbEnc.Trim <> String.Empty AndAlso TbDet.Trim <> String.Empty Then

                            ' The existing header's cve_bloq and cve_enc are read first, so the
                            ' recreated detail rows keep pointing at the same header row.
                            Q = "declare @cve_enc numeric(18,0) ;" & vbCrLf &
                                "declare @cve_bloq numeric(18,0) ;" & vbCrLf &
                                "declare @num_doc numeric(18,0) ;" & vbCrLf &
                                "declare @actualizado int ; " & vbCrLf &
                                "select @cve_bloq = cve_bloq, @cve_enc = cve_enc from " & TbEnc & " where num_doc = " & Math.Abs(m_Id) & " ; " & vbCrLf &
                                "select @num_doc = " & m_Id & " ; " & vbCrLf

                            Q += "update " & TbEnc & " set fha_cambio = getdate(), " &
                                    "ultimousr = '" & Usr & "', " &
                                    " num_doc = " & m_Id & ", " &
                                    " headerbook = " & m_HeaderBook & ", " &
                                    " detailbook = " & m_DetailBook & ", " &
                                    " importbook = " & m_ImportBook & " " &
                                    "where num_doc = " & Math.Abs(m_Id) & "; " & vbCrLf &
                                    " select @actualizado = @@rowcount ;" & vbCrLf

                            ' Details are deleted and reinserted rather than matched, so the
                            ' stored mappings end up exactly equal to m_FieldConfig, including
                            ' empty when the list is empty or Nothing.
                            Q += "delete " & TbDet & " where num_doc = " & Math.Abs(m_Id) & " ; " & vbCrLf

                            If Not m_FieldConfig Is Nothing AndAlso m_FieldConfig.Count > 0 Then
                                For Each F As CLS_HeaderDetailImportFieldConfiguration In m_FieldConfig
                                    If Not F Is Nothing Then
                                        With F
                                            Q += "insert into " & TbDet & " (cve_bloq, cve_enc, num_doc, fha_alta, usuario, configtype, sourcefield, targetfield) " &
                                                "values (@cve_bloq, @cve_enc, @num_doc, getdate(), '" & Usr & "', '" & Funciones.sqlEscape(.ConfigType) & "', '" & Funciones.sqlEscape(.SourceField) & "', '" & Funciones.sqlEscape(.TargetField) & "'); " & vbCrLf
                                        End With

                                    End If
                                Next
                            End If

                            ' @actualizado holds the header update's @@rowcount, captured before
                            ' the detail statements change @@rowcount.
                            Q += "select @actualizado ; " & vbCrLf

                            Q = "set xact_abort on; " & vbCrLf & "begin tran " & vbCrLf & Q & " commit tran"
                            Tot = DataAccess.SqlHelper.ExecuteScalar(Q, [GLOBAL].CONFIG.SystemConnectionString)

                            Return Tot
                        Else
                            Console.WriteLine("No encontré la información de encabezado y detalle.")
                            Throw New Exception("CLS_HEADERDETAIL_IMPORT.update: No encontré la información de encabezado y detalle.")
                        End If
                    Else
                        Console.WriteLine("No encontré la información de encabezado y detalle.")
                        Throw New Exception("CLS_HEADERDETAIL_IMPORT.update: No encontré la información de encabezado y detalle.")
                    End If
                Else
                    Console.WriteLine("No recibí los parametros de conexión (CONFIG).")
                    Throw New Exception("CLS_HEADERDETAIL_IMPORT.update: No recibí los parametros de conexión (CONFIG).")
                End If

            Catch ex As Exception
                Console.WriteLine("CLS_HEADERDETAIL_IMPORT.update(" & ex.TargetSite.Name & "): " & ex.Message)
                Throw ex
            End Try
        End Function

        Public Function DeleteLogic() As Integer
            Try
                Dim TotReg As Integer
                Dim Q As String
                Dim TbEnc As String = Functions.GetHeaderTableName(BookName)
                Dim TbDet As String = Functions.GetDetailTableName(BookName)

                If Not TbEnc Is Nothing AndAlso TbEnc.Trim <> "" AndAlso Not TbDet Is Nothing AndAlso TbDet.Trim <> "" Then

                    Q = "update " & TbEnc & " set num_doc = num_doc * (-1) where num_doc = " & Math.Abs(m_Id) & ";" & vbCrLf &
                        "update " & TbDet & " set num_doc = num_doc * (-1) where num_doc = " & Math.Abs(m_Id) & ";" & vbCrLf &
                        "select @@rowcount;" & vbCrLf

                    TotReg = DataAccess.SqlHelper.ExecuteScalar(Q, [GLOBAL].CONFIG.SystemConnectionString)

                    Return TotReg
                Else
                    Throw New Exception("CLS_HEADERDETAIL_IMPORT.DeleteLogic: No encontré las tablas de encabezado y detalle del book " & BookName)
                End If

            Catch ex As Exception
                Console.WriteLine("CLS_HEADERDETAIL_IMPORT.DeleteLogic: " & ex.Message)
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Fills this instance from the record whose num_doc equals Id exactly, so a negative Id
        ''' reads a hidden record. When no row matches, the fields keep their current values and no
        ''' error is raised.
        ''' </summary>
        Public Sub GetConfig(Id As Integer)
            Try
                Dim q As String
                Dim tmp As DataTable
                Dim TbEnc, TbDet As String
                Dim FieldConfig As CLS_HeaderDetailImportFieldConfiguration

                q = "select m.tab_enc, m.tab_det from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = '" & BookName & "' and interno = 1 and estatus = 'A';"

                tmp = DataAccess.SqlHelper.ExecuteDatatable(q, [GLOBAL].CONFIG.SystemConnectionString)

                If Not tmp Is Nothing AndAlso tmp.Rows.Count > 0 Then
                    TbEnc = tmp.Rows(0)("tab_enc").ToString.Trim
                    TbDet = tmp.Rows(0)("tab_det").ToString.Trim

                    If TbEnc.Trim <> "" AndAlso TbDet.Trim <> "" Then

                        ' The left outer join yields one row per mapping, or a single row with
                        ' null mapping columns when the record has no details.
                        q = "select hdr.num_doc, hdr.headerbook, hdr.detailbook, hdr.importbook, " &
                            "det.configtype, det.sourcefield, det.targetfield " &
                            "from " & TbEnc & " hdr " &
                            "left outer join " & TbDet & " det " &
                            "on hdr.num_doc = det.num_doc " &
                            "where hdr.num_doc = " & Id & " ;"

                        tmp = DataAccess.SqlHelper.ExecuteDatatable(q, [GLOBAL].CONFIG.SystemConnectionString)
                        If Not tmp Is Nothing AndAlso tmp.Rows.Count > 0 Then

                            'TENEMOS CONFIGURACION, CARGAMOS ENCABEZADO Y DETALLE
                            If Not IsDBNull(tmp.Rows(0)("headerbook")) Then
                                ' Header columns repeat on every joined row, so they are taken
                                ' from the first row only.
                                m_HeaderBook = tmp.Rows(0)("headerbook")
                            End If

                            If Not IsDBNull(tmp.Rows(0)("detailbook")) Then
                                m_DetailBook = tmp.Rows(0)("detailbook")
                            End If

                            If Not IsDBNull(tmp.Rows(0)("importbook")) Then
                                m_ImportBook = tmp.Rows(0)("importbook")
                            End If

                            If Not IsDBNull(tmp.Rows(0)("num_doc")) Then
                                m_Id = tmp.Rows(0)("num_doc")
                            End If

                            ' The list is rebuilt from scratch on each call. A record without
                            ' mappings still adds one entry, because DBNull.ToString gives empty
                            ' strings for all three fields.
                            m_FieldConfig = New List(Of CLS_HeaderDetailImportFieldConfiguration)

                            For Each R As DataRow In tmp.Rows
                                FieldConfig = New CLS_HeaderDetailImportFieldConfiguration

                                With FieldConfig
                                    .ConfigType = R("configtype").ToString.Trim
                                    .SourceField = R("sourcefield").ToString.Trim
                                    .TargetField = R("targetfield").ToString.Trim
                                End With
                                m_FieldConfig.Add(FieldConfig)
                            Next
                        End If
                    Else
                        Throw New Exception("CLS_HEADERDETAIL_IMPORT.GetConfig: No encontré la tabla de encabezado y detalle.")
                    End If
                Else
                    Throw New Exception("CLS_HEADERDETAIL_IMPORT.GetConfig: No encontré la tabla de encabezado y detalle.")
                End If

            Catch ex As Exception
                Console.WriteLine("CLS_HEADERDETAIL_IMPORT.GetConfig: " & ex.Message)
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Copies data into the import book using the loaded mappings and returns what
        ''' ExecuteNonQuery reports for the whole batch. It needs m_FieldConfig with entries, and at
        ''' least one RELATIONSHIP entry to build the detail join. When the header table name is
        ''' empty, nothing runs and 0 is returned.
        ''' </summary>
        Public Function UpdateBook(TruncateTables As Boolean) As Integer
            Dim TotReg As Integer
            Try
                Dim q As String
                Dim CpoHdr, CpoHdrS As String
                Dim CpoDet As String = ""
                Dim CpyDet As String = ""
                Dim TbEnc, TbDet As String
                Dim TbFinalEnc, TbFinalDet As String
                Dim Relationship As String = ""
                Dim JoinFields As String = ""
                Dim idxRel As Integer
                Dim FolAct As Integer
                Dim Usr As String = ""

                CpoHdr = ""
                CpoHdrS = ""

                ' Without mappings there is nothing to copy, so this raises an error rather than
                ' running a batch.
                If m_FieldConfig IsNot Nothing AndAlso m_FieldConfig.Count > 0 Then

                    ' Source tables come from HeaderBook and DetailBook; TbFinalEnc and TbFinalDet
                    ' are the import book's header and detail tables that receive the copy.
                    TbEnc = Functions.GetHeaderTableName(m_HeaderBook)
                    TbDet = Functions.GetHeaderTableName(m_DetailBook)
                    TbFinalEnc = Functions.GetHeaderTableName(m_ImportBook)
                    TbFinalDet = Functions.GetDetailTableName(m_ImportBook)

                    For Each K As CLS_HeaderDetailImportFieldConfiguration In m_FieldConfig
                        If Not K Is Nothing Then
                            'HEADER FIELDS
                            If K.ConfigType.Trim.ToUpper = "HEADER" Then
                                ' Source and target lists are built in the same pass from the same
                                ' entries, so column n of CpoHdrS feeds column n of CpoHdr in the
                                ' insert; the same holds for CpoDet and CpyDet.
                                CpoHdrS &= IIf(CpoHdrS.Trim = "", QuoteName(K.SourceField), ", " & QuoteName(K.SourceField))
                                CpoHdr &= IIf(CpoHdr.Trim = "", QuoteName(K.TargetField), ", " & QuoteName(K.TargetField))
                            End If

                            'DETAIL FIELDS
                            If K.ConfigType.Trim.ToUpper = "DETAIL" Then
                                CpoDet &= IIf(CpoDet.Trim = "", QuoteName(K.SourceField), ", " & QuoteName(K.SourceField))
                                CpyDet &= IIf(CpyDet.Trim = "", QuoteName(K.TargetField), ", " & QuoteName(K.TargetField))
                            End If

                            'RELATIONSHIP
                            If K.ConfigType.Trim.ToUpper = "RELATIONSHIP" Then
                                ' Each RELATIONSHIP entry adds one equality between a
                                ' detail-source column (TargetField) and an import-header column
                                ' (SourceField), joined with "and".
                                Relationship &= IIf(Relationship.Trim = "", TbDet & "." & QuoteName(K.TargetField) & " = " & TbFinalEnc & "." & QuoteName(K.SourceField), " and " & TbDet & "." & QuoteName(K.TargetField) & " = " & TbFinalEnc & "." & QuoteName(K.SourceField))
                                ' Each relationship source column is also copied into #HeaderTemp
                                ' under a numbered alias: the first becomes KeyField099, the
                                ' second KeyField199, following idxRel.
                                JoinFields &= IIf(JoinFields.Trim = "", QuoteName(K.SourceField) & " as KeyField" & idxRel & "99", ", " & QuoteName(K.SourceField) & " as KeyField" & idxRel & "99")
                                idxRel += 1
                            End If
                        End If
                    Next

                    ' Only detail rows that are not logically deleted (num_doc > 0) can match an
                    ' import header.
                    Relationship = " (" & Relationship & " and " & TbDet & ".num_doc > 0) "

                    If TbEnc IsNot Nothing AndAlso TbEnc.Trim <> "" Then

                        ' The import book's number is used directly as its cve_bloq here; the
                        ' current fol_act sets where the new header numbers start.
                        q = "select fol_act from dbconf_bloq where cve_bloq = " & m_ImportBook & ";"

                        FolAct = DataAccess.SqlHelper.ExecuteScalar(q, [GLOBAL].CONFIG.SystemConnectionString)

                        ' Usr stays empty when no user is logged in.
                        If Not [GLOBAL].gUsuario Is Nothing Then
                            ' Unlike Insert and Update, this stores the login rather than the
                            ' initials, with single quotes doubled for the SQL text.
                            Usr = Replace([GLOBAL].gUsuario.Login, "'", "''")
                        End If

                        ' With TruncateTables the target tables are emptied first. Source headers
                        ' with num_doc > 0 are copied into #HeaderTemp, keyed by the relationship
                        ' fields. Row numbers in num_doc order then number them 1..n (after the
                        ' current fol_act unless the tables were truncated) and become the new
                        ' num_doc in the import book. fol_act grows by the inserted count: 40
                        ' headers add 40.
                        q = IIf(TruncateTables, "truncate table " & TbFinalEnc & ";" & vbCrLf & "truncate table " & TbFinalDet & ";", "") & vbCrLf &
                            "select " & JoinFields & ", num_doc, fha_alta, " & CpoHdrS & " into #HeaderTemp from " & TbEnc & " where num_doc > 0 order by num_doc;" & vbCrLf &
                            "insert into " & TbFinalEnc & " (cve_bloq, num_doc, fha_alta, usuario, " & CpoHdr & ") " & vbCrLf &
                            "select " & m_ImportBook & ", " & If(TruncateTables, 0, FolAct - 1) & " + row_number() over (order by num_doc), fha_alta, '" & Usr & "', " & CpoHdrS & " from #HeaderTemp order by num_doc;" & vbCrLf &
                            "update dbconf_bloq set fol_act = fol_act + @@rowcount where cve_bloq = " & m_ImportBook & ";" & vbCrLf


                        ' Worked numbers: with fol_act = 10 and three source headers, the import
                        ' headers get num_doc 10, 11 and 12, and fol_act becomes 13. After a
                        ' truncate they get 1, 2 and 3, but fol_act still rises by 3 from its
                        ' current value. The where on TbFinalEnc.num_doc > 0 discards detail rows
                        ' that found no matching import header, so only matched details are
                        ' copied, each taking that header's cve_bloq, cve_enc and num_doc. This
                        ' statement is added only when DETAIL mappings exist.
                        q += IIf(CpoDet.Trim <> "", "insert into " & TbFinalDet & " (cve_bloq, cve_enc, num_doc, fha_alta, usuario, " & CpyDet & ") " & vbCrLf &
                         "select " & TbFinalEnc & ".cve_bloq, " & TbFinalEnc & ".cve_enc, " & TbFinalEnc & ".num_doc, getdate(), '" & Usr & "', " & CpoDet & " from " & TbDet & " left outer join " & TbFinalEnc & " on " & Relationship & " where " & TbFinalEnc & ".num_doc > 0 order by " & TbFinalEnc & ".num_doc; ", "") & vbCrLf & "drop table #HeaderTemp;"


                        ' The truncates, copies, counter update and temp-table drop share one
                        ' transaction, and xact_abort on rolls all of them back if any statement
                        ' fails.
                        q = "set xact_abort on; " & vbCrLf & "begin tran; " & vbCrLf &
                            q & vbCrLf &
                             "commit tran;"

                        ' The full batch text is written to the log with code 99 before it runs,
                        ' so it is recorded even if execution fails.
                        Funciones.push_bitacora_([GLOBAL].gUsuario, q, 99)

                        TotReg = DataAccess.SqlHelper.ExecuteNonQuery(q, [GLOBAL].CONFIG.SystemConnectionString)

                        Return TotReg
                    End If
                Else
                    Throw New Exception("CLS_HEADERDETAIL_IMPORT.UpdateBook: La configuración no está completa, falta la configuración de campos.")
                End If
            Catch ex As Exception
                Console.WriteLine("CLS_HEADERDETAIL_IMPORT.UpdateBook: " & ex.Message)
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Wraps a column name in square brackets, doubling any closing bracket inside it: "a]b"
        ''' becomes "[a]]b]".
        ''' </summary>
        Private Shared Function QuoteName(Name As String) As String
            Return "[" & Replace(Name, "]", "]]") & "]"
        End Function

        ''' <summary>
        ''' Searches stored configurations by example. Each property of ImportCfg that differs from
        ''' a freshly constructed instance (all zeros) becomes an equality filter, so a zero value
        ''' cannot be searched for. Each match is returned fully loaded through the Id constructor,
        ''' which costs two more queries per record. When nothing matches, the result is Nothing
        ''' rather than an empty list.
        ''' </summary>
        Public Overloads Shared Function FindBy(ByVal ImportCfg As CLS_HEADERDETAIL_IMPORT) As List(Of CLS_HEADERDETAIL_IMPORT)
            Dim Q As String
            Dim Tb As DataTable
            Dim Wh As String = ""
            Dim temp As List(Of CLS_HEADERDETAIL_IMPORT) = Nothing
            Dim auxObj As CLS_HEADERDETAIL_IMPORT

            Try
                Dim TbEnc As String

                If Not ImportCfg Is Nothing Then
                    auxObj = New CLS_HEADERDETAIL_IMPORT
                    With ImportCfg
                        If .DetailBook <> auxObj.DetailBook Then
                            If Wh.Trim = "" Then
                                Wh &= "detailbook = " & .DetailBook
                            Else
                                Wh &= " and detailbook = " & .DetailBook
                            End If

                        End If

                        If .HeaderBook <> auxObj.HeaderBook Then
                            If Wh.Trim = "" Then
                                Wh &= "headerbook = " & .HeaderBook
                            Else
                                Wh &= " and headerbook = " & .HeaderBook
                            End If

                        End If

                        If .Id <> auxObj.Id Then
                            If Wh.Trim = "" Then
                                Wh &= "num_doc = " & .Id
                            Else
                                Wh &= " and num_doc = " & .Id
                            End If

                        End If

                        If .ImportBook <> auxObj.ImportBook Then
                            If Wh.Trim = "" Then
                                Wh &= "importbook = " & .ImportBook
                            Else
                                Wh &= " and importbook = " & .ImportBook
                            End If

                        End If

                        ' Example: HeaderBook = 5 and ImportBook = 7, all else zero, gives " where
                        ' (headerbook = 5 and importbook = 7) and num_doc > 0"; with no criteria
                        ' only hidden records are excluded.
                        Wh = IIf(Wh.Trim = "", " where num_doc > 0", " where (" & Wh & ") and num_doc > 0")

                        TbEnc = Functions.GetHeaderTableName(BookName)

                        If Not TbEnc Is Nothing AndAlso TbEnc.Trim <> "" Then
                            Q = "select num_doc from " & TbEnc & Wh

                            Tb = DataAccess.SqlHelper.ExecuteDatatable(Q, [GLOBAL].CONFIG.SystemConnectionString)

                            If Not Tb Is Nothing AndAlso Tb.Rows.Count > 0 Then
                                temp = New List(Of CLS_HEADERDETAIL_IMPORT)
                                For Each R As DataRow In Tb.Rows
                                    If Not IsDBNull(R("num_doc")) Then
                                        temp.Add(New CLS_HEADERDETAIL_IMPORT(R("num_doc")))
                                    End If

                                Next
                                Return temp
                            End If
                        Else
                            Throw New Exception("CLS_HEADERDETAIL_IMPORT.FindBy: No encontré el nombre de la tabla de encabezado.")
                        End If

                    End With
                Else
                    Throw New Exception("CLS_HEADERDETAIL_IMPORT.FindBy: No recibí una referencia a un objeto de tipo CLS_HEADERDETAIL_IMPORT.")
                End If

            Catch ex As Exception
                Console.WriteLine("CLS_HEADERDETAIL_IMPORT.FindBy: " & ex.Message)
                Throw ex
            End Try

            Return temp
        End Function

        ''' <summary>
        ''' Lists every visible configuration with the names of its destination, header and detail
        ''' books. The left joins keep a configuration whose book number has no dbconf_bloq row,
        ''' showing a null name for it.
        ''' </summary>
        Public Shared Function GetSimpleReportTable() As DataTable
            Dim Tmp As DataTable = Nothing

            Try
                Dim q As String
                Dim TbEnc As String

                TbEnc = Functions.GetHeaderTableName(BookName)

                If Not TbEnc Is Nothing AndAlso TbEnc.Trim <> "" Then
                    q = "select enc.num_doc as Id, " &
                        "b1.des_bloq as BookDestino, " &
                        "b2.des_bloq as BookEncabezado, " &
                        "b3.des_bloq as BookDetalle " &
                        "from " & TbEnc & " enc " &
                        "left outer join dbconf_bloq b1 " &
                        "on enc.importbook = b1.cve_bloq " &
                        "left outer join dbconf_bloq b2 " &
                        "on enc.headerbook = b2.cve_bloq " &
                        "left outer join dbconf_bloq b3 " &
                        "on enc.detailbook = b3.cve_bloq " &
                        "where enc.num_doc > 0;"

                    Tmp = DataAccess.SqlHelper.ExecuteDatatable(q, [GLOBAL].CONFIG.SystemConnectionString)
                Else
                    ' A missing table name is reported to the user in a message box instead of
                    ' raising an error, and the method then returns Nothing.
                    MessageBox.Show("No fue posible obtener la tabla de encabezado del book interno " & BookName)
                End If
            Catch ex As Exception
                Console.WriteLine("CLS_HEADERDETAIL_IMPORT.GetSimpleReportTable: " & ex.Message)
                Throw ex
            End Try

            Return Tmp
        End Function

    End Class

End Namespace
