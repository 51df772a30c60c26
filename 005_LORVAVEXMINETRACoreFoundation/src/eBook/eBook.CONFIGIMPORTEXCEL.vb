' Stores and reads configuration rows that say which prompts, with their help id and list order, a
' template sends to Excel, and it records which prompts each report uses. Table names are not
' fixed: each operation first resolves the physical table from dbconf_bloq and dbMaestra by a book
' description, either CONFIGIMPORTEXCEL or SIST_CONFIG_VARBOOKS. An instance holds one
' configuration row and writes it with insert, and replaceConfigInfo deletes a template's rows and
' then inserts one instance per DataTable row. The shared readers return configured rows ordered
' by listorder, which loadReportConfig turns into panel controls and insertPromptsinReport maps to
' report prompt columns. Errors are shown in a message box and come back as -1, 0, Nothing or an
' empty string rather than being thrown.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Namespace eBook
    Public Class CLS_CONFIGIMPORTEXCEL
        'Book de captura para configurar los campos que se van a enviar a Excel, en una importación de datos a libro de excel

        'Nombre del bloque
        Const BookName As String = "CONFIGIMPORTEXCEL"
        ''' <summary>
        ''' Description of the book whose table links reports to prompts. getConfigReportBookId and
        ''' getConfigReportVarTableName look it up through this constant, but the T-SQL of both
        ''' report insert methods repeats it as a literal, so a rename must touch those strings too.
        ''' </summary>
        Const VarBookName As String = "SIST_CONFIG_VARBOOKS"

        Public Const KEY_ALLOWED_LENGTH As Integer = 4
        ''' <summary>
        ''' These start as empty strings, so an instance whose prompt or help id is never set still
        ''' writes quoted empty values in insert.
        ''' </summary>
        Private prompt_ As String = ""
        Private HelpId_ As String = ""
        Private ListOrder_ As Integer
        'Identificador de la plantilla de creación
        Private TemplateId_ As Integer
        Private MasterTableName As String
        ''' <summary>
        ''' Book key of CONFIGIMPORTEXCEL, or 0 when the lookup fails. insert writes it into
        ''' CVE_BLOQ of every row it creates.
        ''' </summary>
        Private masterBookId As Integer
        Private HeaderFields As String
        ''' <summary>
        ''' Every instance queries the database twice, once through getBookId and once through
        ''' CLS_BLOQUE, so replaceConfigInfo repeats both lookups for each row. When no book is
        ''' found, MasterTableName stays Nothing, the INSERT text names no table, and insert ends in
        ''' its handler with -1.
        ''' </summary>
        Public Sub New()
            masterBookId = getBookId()
            If masterBookId > 0 Then
                Dim obj As New CLS_BLOQUE(masterBookId)
                MasterTableName = obj.TAB_ENC
                HeaderFields = obj.sqlCamposENC
            End If
        End Sub
        'Campo prompt
        Public Property prompt() As String
            Get
                Return Me.prompt_
            End Get
            Set(Value As String)
                Me.prompt_ = Value
            End Set
        End Property
        'Campo HelpId
        Public Property HelpId() As String
            Get
                Return Me.HelpId_
            End Get
            Set(Value As String)
                Me.HelpId_ = Value
            End Set
        End Property
        'Campo ListOrder
        Public Property ListOrder() As Integer
            Get
                Return Me.ListOrder_
            End Get
            Set(Value As Integer)
                Me.ListOrder_ = Value
            End Set
        End Property
        'Campo TemplateId
        Public Property TemplateId() As Integer
            Get
                Return Me.TemplateId_
            End Get
            Set(Value As Integer)
                Me.TemplateId_ = Value
            End Set
        End Property
        ''' <summary>
        ''' Adds one header row and numbers it in the same batch: the update sets num_doc to the new
        ''' identity on the row whose cve_enc equals it, so a row created with identity 42 gets
        ''' num_doc 42. The readers keep only num_doc &gt; 0, so this update is what makes the row
        ''' visible to them. Returns the count from SqlHelper.ExecuteNonQuery, or -1 after showing
        ''' the error.
        ''' </summary>
        Public Function insert() As Integer
            Try
                Dim nRenglones As Integer
                Dim sqlStr As String
                'Creamos el registro del encabezado
                sqlStr = "begin tran;" &
                        "INSERT INTO " & Me.MasterTableName &
                        "(CVE_BLOQ,FHA_ALTA,USUARIO,ACTUALIZADO,NUMDOCPADRE,BLQPADRE,CONT_ENC,ListOrder,Prompt,HelpId,TemplateId) " &
                        "values (" & Me.masterBookId & ",getdate(),'" & Replace(gUsuario.Iniciales, "'", "''") & "',0,0,0,1" &
                        ",'" & ListOrder_ & "'" &
                        ",'" & Replace(prompt_, "'", "''") & "'" &
                        ",'" & Replace(HelpId_, "'", "''") & "'" &
                        ",'" & TemplateId_ & "');" &
                                "update " & MasterTableName & " set num_doc=@@identity where cve_enc=@@identity;" &
                                "commit tran;"
                nRenglones = SqlHelper.ExecuteNonQuery(sqlStr, CONFIG.CONN_STRING_BOOK)
                insert = nRenglones
            Catch ex As Exception
                MessageBox.Show("Error en funcion CLS_CONFIGIMPORTEXCEL.insert: " & ex.Message)
                Return -1
            End Try
        End Function
        ''' <summary>
        ''' Rewrites a template's configuration from dt, which must have HelpID, Prompt and
        ''' ListOrder columns. Returns 0 on success, -1 for a Nothing table or any failure, or the
        ''' negative result of deleteConfig. A zero from deleteConfig, meaning no rows existed or no
        ''' book was found, does not stop the loop.
        ''' </summary>
        Public Shared Function replaceConfigInfo(ByVal templateId As Integer, ByVal dt As DataTable) As Integer
            Try
                If IsNothing(dt) Then Return -1
                ' The delete and every insert share one connection and transaction, so a failed
                ' conversion or insert rolls the delete back too and the template keeps its rows.
                SqlHelper.CHKConnections = New LORVAVEX.EVRERA.Clases.CLS_CHKConnections
                SqlHelper.CHKConnections.StartConnectionsAndTransactions()
                Dim n As Integer = deleteConfig(templateId)
                If n < 0 Then Return n
                Dim i As Integer
                Dim configImportExcel As CLS_CONFIGIMPORTEXCEL
                ' The counter runs from 1 to Count and reads row i - 1, so an empty table inserts
                ' nothing and goes straight on to CloseWithCommit after the delete.
                For i = 1 To dt.Rows.Count
                    configImportExcel = New CLS_CONFIGIMPORTEXCEL
                    configImportExcel.TemplateId = templateId
                    ' HelpID and Prompt go through ToString, so a DBNull becomes an empty string
                    ' instead of raising an error.
                    configImportExcel.HelpId = dt.Rows(i - 1)("HelpID").ToString.Trim
                    configImportExcel.prompt = dt.Rows(i - 1)("Prompt").ToString.Trim
                    ' A ListOrder that is not an integer throws here. The handler returns -1, and
                    ' the rows inserted so far are rolled back with the delete.
                    configImportExcel.ListOrder = CInt(dt.Rows(i - 1)("ListOrder").ToString.Trim)
                    ' Each insert shows its own message on failure and returns -1. The loop stops
                    ' at the first such failure and the function returns -1.
                    If configImportExcel.insert() < 0 Then Return -1
                Next
                SqlHelper.CHKConnections.CloseWithCommit()
                replaceConfigInfo = 0
            Catch ex As Exception
                MessageBox.Show("Error en CLS_CONFIGIMPORTEXCEL.replaceConfigInfo: " & ex.Message, "Aviso")
                Return -1
            Finally
                ' Every way out before the commit (a refused delete or insert, an error) rolls back.
                If SqlHelper.CHKConnections IsNot Nothing Then SqlHelper.CHKConnections.CloseWithRollBack()
            End Try
        End Function
        ''' <summary>
        ''' Resolves the table through the book's CLS_BLOQUE header table, then deletes every row of
        ''' the template whatever its num_doc. Returns the reported count. When getBookId yields 0
        ''' the If is skipped and the function ends without a Return, which gives 0. Errors give -1.
        ''' </summary>
        Public Shared Function deleteConfig(ByVal templateId As Integer) As Integer
            Try
                Dim sqlStr As String
                Dim nRenglones As Integer
                Dim bookId As Integer = getBookId()
                If bookId > 0 Then
                    Dim obj As New CLS_BLOQUE(bookId)
                    Dim TabName As String = obj.TAB_ENC.Trim
                    sqlStr = "begin tran;" &
                    "delete " & TabName &
                    " where templateId=" & templateId & ";" &
                    "commit tran;"
                    nRenglones = SqlHelper.ExecuteNonQuery(sqlStr, CONFIG.CONN_STRING_BOOK)
                    Return nRenglones
                End If
            Catch ex As Exception
                MessageBox.Show("Error en funcion CLS_CONFIGIMPORTEXCEL.deleteConfig: " & ex.Message)
                Return -1
            End Try
        End Function
        ''' <summary>
        ''' Removes every report-to-prompt row for ReportId from the SIST_CONFIG_VARBOOKS table,
        ''' resolved through getConfigReportVarTableName. An empty name skips the If and the
        ''' function returns 0.
        ''' </summary>
        Public Shared Function deletePrompts(ByVal ReportId As Integer) As Integer
            Try
                Dim sqlstr As String
                Dim nRenglones As Integer
                Dim tableName As String = CLS_CONFIGIMPORTEXCEL.getConfigReportVarTableName
                If tableName.Trim <> String.Empty Then
                    sqlstr = "begin tran; delete " & tableName & " where idReport=" & ReportId & "; commit tran;"
                    nRenglones = SqlHelper.ExecuteNonQuery(sqlstr, CONFIG.CONN_STRING_BOOK)
                    Return nRenglones
                End If
            Catch ex As Exception
                MessageBox.Show("Error en funcion CLS_CONFIGIMPORTEXCEL.deleteConfig: " & ex.Message)
                Return -1
            End Try
        End Function
        ''' <summary>
        ''' The description is a literal equal to BookName, and rows whose estatus is 'D' are
        ''' skipped. When no row matches and the scalar comes back as Nothing, CType turns it into
        ''' 0, and callers treat only values above 0 as found.
        ''' </summary>
        Public Shared Function getBookId() As Integer
            Try
                If Not CONFIG Is Nothing AndAlso CONFIG.CONN_STRING_BOOK <> String.Empty Then
                    Dim sqlstr As String = "select cve_bloq from dbconf_bloq where des_bloq = 'CONFIGIMPORTEXCEL' and estatus <> 'D'"
                    Return CType(SqlHelper.ExecuteScalar(sqlstr, CONFIG.CONN_STRING_BOOK), Integer)
                Else
                    MessageBox.Show("No se recibió correctamente el objeto LORVAVEX.PROCNASA.CONFIG (string de conexión)", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return 0
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_CONFIGIMPORTEXCEL.getBookId(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return 0
            End Try
        End Function
        ''' <summary>
        ''' Same two-step lookup as getConfigTable, narrowed to one template: first the table name
        ''' from dbmaestra joined to dbconf_bloq, then that table's rows. Returns Nothing, after a
        ''' message, when the connection, the table name or either query fails.
        ''' </summary>
        Public Shared Function getConfigTable2(ByVal templateId As Integer) As DataTable
            Dim dt As DataTable = Nothing
            Try
                If Not CONFIG Is Nothing AndAlso CONFIG.CONN_STRING_BOOK <> String.Empty Then
                    Dim sqlstr As String
                    sqlstr = "select m.tab_enc from dbmaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = '" & BookName & "' and b.estatus <> 'D'"
                    Dim dt2 As DataTable
                    dt2 = SqlHelper.ExecuteDatatable(sqlstr, CONFIG.CONN_STRING_BOOK)
                    If Not dt2 Is Nothing AndAlso dt2.Rows.Count > 0 AndAlso dt2.Rows(0)("TAB_ENC").ToString.Trim <> String.Empty Then
                        ' Rows whose num_doc is still 0 or NULL are left out, so only rows
                        ' numbered by insert appear, in listorder.
                        sqlstr = "select listorder, prompt, helpid, num_doc from " & dt2.Rows(0)("TAB_ENC").ToString.Trim & " where templateid=" & templateId & " and num_doc > 0 order by listorder"
                        dt = SqlHelper.ExecuteDatatable(sqlstr, CONFIG.CONN_STRING_BOOK)
                    Else
                        MessageBox.Show("No encuentro la información del bloque de configuración en dbMaestra", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    MessageBox.Show("No se recibió correctamente el objeto LORVAVEX.PROCNASA.CONFIG (string de conexión)", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_CONFIGIMPORTEXCEL.getConfigTable2(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Return dt
        End Function
        ''' <summary>
        ''' Returns the configured rows of all templates together, ordered only by listorder, so
        ''' rows of different templates with equal listorder sit next to each other in no fixed
        ''' order.
        ''' </summary>
        Public Shared Function getConfigTable() As DataTable
            Dim dt As DataTable = Nothing
            Try
                If Not CONFIG Is Nothing AndAlso CONFIG.CONN_STRING_BOOK <> String.Empty Then
                    Dim sqlstr As String
                    sqlstr = "select m.tab_enc from dbmaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = '" & BookName & "' and b.estatus <> 'D'"
                    Dim dt2 As DataTable
                    dt2 = SqlHelper.ExecuteDatatable(sqlstr, CONFIG.CONN_STRING_BOOK)
                    If Not dt2 Is Nothing AndAlso dt2.Rows.Count > 0 AndAlso dt2.Rows(0)("TAB_ENC").ToString.Trim <> String.Empty Then
                        sqlstr = "select listorder, prompt, helpid, num_doc from " & dt2.Rows(0)("TAB_ENC").ToString.Trim & " where num_doc > 0 order by listorder"
                        dt = SqlHelper.ExecuteDatatable(sqlstr, CONFIG.CONN_STRING_BOOK)
                    Else
                        MessageBox.Show("No encuentro la información del bloque de configuración en dbMaestra", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    MessageBox.Show("No se recibió correctamente el objeto LORVAVEX.PROCNASA.CONFIG (string de conexión)", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_CONFIGIMPORTEXCEL.getConfigTable(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Return dt
        End Function
        ''' <summary>
        ''' Creates one CTRL_PARTBOOK per configured row of every template, in listorder, on the
        ''' given panel. Each control receives the whole row and the trimmed prompt as its label
        ''' before addControl is called. An empty result creates nothing.
        ''' </summary>
        Public Shared Sub loadReportConfig(ByVal pnlAreatrabajo As Panel)
            Try
                If Not CONFIG Is Nothing AndAlso CONFIG.CONN_STRING_BOOK <> String.Empty Then
                    Dim dt As DataTable
                    Dim sqlstr As String
                    sqlstr = "select m.tab_enc from dbmaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = '" & BookName & "' and b.estatus <> 'D'"
                    Dim dt2 As DataTable
                    dt2 = SqlHelper.ExecuteDatatable(sqlstr, CONFIG.CONN_STRING_BOOK)
                    If Not dt2 Is Nothing AndAlso dt2.Rows.Count > 0 AndAlso dt2.Rows(0)("TAB_ENC").ToString.Trim <> String.Empty Then
                        sqlstr = "select listorder, prompt, helpid, num_doc from " & dt2.Rows(0)("TAB_ENC").ToString.Trim & " where num_doc > 0 order by listorder"
                        dt = SqlHelper.ExecuteDatatable(sqlstr, CONFIG.CONN_STRING_BOOK)
                        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                            Dim dr As DataRow
                            Dim ctrl_prtbk As CTRL_PARTBOOK
                            For Each dr In dt.Rows
                                ' The query already drops NULL num_doc, so only a NULL HELPID can
                                ' skip a row here.
                                If Not IsDBNull(dr("NUM_DOC")) AndAlso Not IsDBNull(dr("HELPID")) Then
                                    ctrl_prtbk = New CTRL_PARTBOOK(pnlAreatrabajo, dr)
                                    ctrl_prtbk.lblPrompt.Text = dr("PROMPT").ToString.Trim
                                    ctrl_prtbk.addControl()
                                End If
                            Next
                        End If
                    Else
                        MessageBox.Show("No encuentro la información del bloque de configuración en dbMaestra", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    MessageBox.Show("No se recibió correctamente el objeto LORVAVEX.PROCNASA.CONFIG (string de conexión)", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_CONFIGIMPORTEXCEL.loadReportConfig(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
        ''' <summary>
        ''' Book key of SIST_CONFIG_VARBOOKS. A missing connection or an error leaves the function
        ''' without a Return, so it yields 0, as does a lookup that finds no active row.
        ''' </summary>
        Public Shared Function getConfigReportBookId() As Integer
            Dim sqlStr As String
            Try
                If Not CONFIG Is Nothing AndAlso CONFIG.CONN_STRING_BOOK <> String.Empty Then
                    sqlStr = "select cve_bloq from dbconf_bloq where des_bloq = '" & VarBookName & "' and estatus <> 'D'"
                    Return CType(SqlHelper.ExecuteScalar(sqlStr, CONFIG.CONN_STRING_BOOK), Integer)
                Else
                    MessageBox.Show("No se recibió correctamente el objeto LORVAVEX.PROCNASA.CONFIG (string de conexión)", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_CONFIGIMPORTEXCEL.getConfigReportBookId(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        Public Shared Sub insertPreguntainReport(idReport As Integer, idPrompt As Integer)
            Try
                Dim sqlstr As String
                Dim tableName As String = getConfigReportVarTableName()
                If tableName.Trim <> String.Empty Then
                    sqlstr = "declare @cve_bloq int; " & vbCrLf &
                             "declare @nextFol int ; " & vbCrLf &
                             "begin tran" & vbCrLf &
                             "select @cve_bloq = cve_bloq, @nextFol = fol_act from dbconf_bloq where des_bloq = 'SIST_CONFIG_VARBOOKS' and estatus <> 'D';" & vbCrLf &
                             "if @cve_bloq > 0 " & vbCrLf &
                             "begin " & vbCrLf &
                             "insert into " & tableName & " (cve_bloq, num_doc, idreport, idprompt) values(@cve_bloq, @nextfol, " & idReport & ", " & idPrompt & ");" & vbCrLf &
                             "update dbconf_bloq set fol_act = @nextFol + 1 where cve_bloq = @cve_bloq;" & vbCrLf &
                             "end " & vbCrLf &
                             "commit tran" & vbCrLf
                    SqlHelper.ExecuteNonQuery(sqlstr, CONFIG.CONN_STRING_BOOK)
                Else
                    MessageBox.Show("No encuentro la información del bloque en dbMaestra.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_CONFIGIMPORTEXCEL.insertPreguntainReport(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
        ''' <summary>
        ''' Writes one row per report prompt, turning the template's configured prompts into five
        ''' fixed flag columns. dtRepPrompts must carry ORDEN, CVE_BLOQ, PROMPT, ANTERIOR and a
        ''' PROMPTn column for each configured slot. Each row is its own batch, so rows written
        ''' before an exception remain.
        ''' </summary>
        Public Shared Sub insertPromptsinReport(idReport As Integer, dtRepPrompts As DataTable, templateId As Integer)
            Try
                If CONFIG Is Nothing OrElse CONFIG.CONN_STRING_BOOK = String.Empty Then
                    MessageBox.Show("No recibí el objeto que contiene el string de conexión", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                ' A missing or empty prompt table exits before any lookup or write.
                If dtRepPrompts Is Nothing OrElse dtRepPrompts.Rows.Count = 0 Then Exit Sub
                Dim dr() As DataRow
                Dim tableName As String = getConfigReportVarTableName()
                If tableName.Trim() = String.Empty Then
                    MessageBox.Show("No encuentro la información del bloque en dbMaestra.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                Dim sqlstr As String
                Dim strd As String = ""
                ' The five slots line up with prompt1 to prompt5, and a slot left empty produces a
                ' 0 flag.
                Dim prompts(4) As String
                prompts(0) = ""
                prompts(1) = ""
                prompts(2) = ""
                prompts(3) = ""
                prompts(4) = ""
                ' The template's rows come back in listorder, so slot order follows listorder
                ' rather than num_doc.
                Dim dtConfig As DataTable = getConfigTable2(templateId)
                Dim cnt As Integer

                'Construimos los valores del campo Anterior para cada pregunta que va a impactar este libro/catalogo de salida
                For cnt = 0 To dtConfig.Rows.Count - 1
                    prompts(cnt) = "PROMPT" & dtConfig.Rows(cnt)("NUM_DOC")
                Next
                ' Every current row is taken, sorted by ORDEN, with no filter.
                dr = dtRepPrompts.Select("", "ORDEN", DataViewRowState.CurrentRows)
                For Each r As DataRow In dr
                    strd = ""
                    For cnt = 0 To prompts.Length - 1
                        'si la pregunta actual viene configurada
                        If prompts(cnt).Trim <> String.Empty Then
                            ' Appends 1 when the row's column for this slot is not DBNull and is
                            ' True, otherwise 0; only the first item has no leading comma. With
                            ' the example slots and a row where PROMPT12 is True and PROMPT15 is
                            ' DBNull, strd becomes "1, 0, 0, 0, 0".
                            strd &= IIf(strd.Trim = String.Empty, IIf(Not IsDBNull(r.Item(prompts(cnt))) AndAlso r.Item(prompts(cnt)) = True, "1", "0"), ", " & IIf(Not IsDBNull(r.Item(prompts(cnt))) AndAlso r.Item(prompts(cnt)) = True, "1", "0"))
                        Else
                            strd &= IIf(strd.Trim = String.Empty, "0", ", 0")
                        End If
                    Next
                    ' Uses the same folio pattern as insertPreguntainReport. strd fills prompt1 to
                    ' prompt5 in slot order, the row's CVE_BLOQ goes to idbook, and ANTERIOR
                    ' becomes 1 or 0.
                    sqlstr = "declare @cve_bloq int; " & vbCrLf &
                             "declare @nextFol int ; " & vbCrLf &
                             "begin tran" & vbCrLf &
                             "select @cve_bloq = cve_bloq, @nextFol = fol_act from dbconf_bloq where des_bloq = 'SIST_CONFIG_VARBOOKS' and estatus <> 'D';" & vbCrLf &
                             "if @cve_bloq > 0 " & vbCrLf &
                             "begin " & vbCrLf &
                             "insert into " & tableName & " (cve_bloq, num_doc, idreport, idbook, prompt, prompt1, prompt2, prompt3, prompt4, prompt5, anterior) values(@cve_bloq, @nextfol, " & idReport & ", " & r("CVE_BLOQ") & ", '" & Replace(r("PROMPT").ToString.Trim, "'", "''") & "', " & strd & ", " & IIf(Not IsDBNull(r("ANTERIOR")) AndAlso r("ANTERIOR") = True, "1", "0") & ");" & vbCrLf &
                             "update dbconf_bloq set fol_act = @nextFol + 1 where cve_bloq = @cve_bloq;" & vbCrLf &
                             "end " & vbCrLf &
                             "commit tran" & vbCrLf
                    SqlHelper.ExecuteNonQuery(sqlstr, CONFIG.CONN_STRING_BOOK)
                Next
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_CONFIGIMPORTEXCEL.insertPreguntainReport(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
        ''' <summary>
        ''' Resolves the table behind SIST_CONFIG_VARBOOKS from dbMaestra. A missing row, a missing
        ''' connection or an error all return an empty string, which each caller checks with Trim
        ''' before it builds SQL.
        ''' </summary>
        Public Shared Function getConfigReportVarTableName() As String
            Dim tableName As String = ""
            Dim sqlstr As String
            Try
                If Not CONFIG Is Nothing AndAlso CONFIG.CONN_STRING_BOOK <> String.Empty Then
                    sqlstr = "select m.tab_enc from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = '" & VarBookName & "' and b.estatus <> 'D';"
                    Dim dt As DataTable
                    dt = SqlHelper.ExecuteDatatable(sqlstr, CONFIG.CONN_STRING_BOOK)
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 AndAlso dt.Rows(0)("TAB_ENC").ToString.Trim <> "" Then
                        Return dt.Rows(0)("TAB_ENC").ToString.Trim
                    Else
                        Return ""
                    End If
                Else
                    MessageBox.Show("No recibí el objeto de conexión LORVAVEX.PROCNASA.CONFIG", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_CONFIGIMPORTEXCEL.getConfigReportVarTableName(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Return tableName
        End Function
        ''' <summary>
        ''' Uses the table and key column that CLS_TAB_EST gives for helpId and returns all rows
        ''' whose key matches key, compared as a quoted string with single quotes doubled. An entry
        ''' with an empty DESCRIP, a missing connection or an error returns Nothing.
        ''' </summary>
        Public Shared Function getRecordByKey(helpId As Integer, key As String) As DataTable
            Try
                Dim obj As New CLS_TAB_EST(helpId)
                If obj.DESCRIP.Trim.Length = 0 Then Return Nothing
                Dim tabName As String = obj.TABNOM
                Dim keyField As String = obj.CAMPO1
                If Not CONFIG Is Nothing AndAlso CONFIG.CONN_STRING_BOOK <> String.Empty Then
                    Dim sqlstr As String
                    Dim dt As DataTable
                    sqlstr = "select * from " & tabName & " where " & keyField & "='" & Replace(key, "'", "''") & "';"
                    dt = SqlHelper.ExecuteDatatable(sqlstr, CONFIG.CONN_STRING_BOOK)
                    Return dt
                Else
                    MessageBox.Show("No se recibió correctamente el objeto LORVAVEX.PROCNASA.CONFIG (string de conexión)", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return Nothing
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_CONFIGIMPORTEXCEL.getRecordByKey(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End Try
        End Function
        ''' <summary>
        ''' Reads the prompt rows stored for a report, keeping num_doc &gt; 0. When the table name
        ''' is empty, the connection is missing or an error occurs, the function ends without a
        ''' Return and yields Nothing, so callers must check for Nothing.
        ''' </summary>
        Public Shared Function getReportPrompts(Reportid As Integer) As DataTable
            Dim sqlstr As String = ""
            Dim tableName As String
            Dim dt As DataTable = Nothing
            Try
                If Not CONFIG Is Nothing AndAlso CONFIG.CONN_STRING_BOOK <> String.Empty Then
                    tableName = getConfigReportVarTableName()
                    If tableName.Trim <> String.Empty Then
                        sqlstr = "select idreport, idbook, prompt, prompt1, prompt2, prompt3, prompt4, prompt5, anterior from " & tableName & " where idreport = " & Reportid & " and num_doc > 0; "
                        dt = SqlHelper.ExecuteDatatable(sqlstr, CONFIG.CONN_STRING_BOOK)
                        Return dt
                    Else
                        MessageBox.Show("No encuentro la tabla del book de configuración de reports con esquema de plantilla común", "Imporntante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    MessageBox.Show("No recibí el objeto que contiene el string de conexión (LORVAVEX.PROCNASA.CONFIG)", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_CONFIGIMPORTEXCEL.getReportPrompts(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
    End Class
End Namespace
