' Generates and installs a per-block T-SQL stored procedure that keeps the local table
' dbENCV<cve_bloq> in step with a source table on another server, as described by
' dbCONF_TRANSFVIRTUAL. GenerateStoredProcedure reads that configuration, builds connString and
' calls one of the two schema readers. Each reader fills the shared dtSchemaOrigen, which
' ExisteenOrigen consults, so a reader must run before any column filtering. The procedure text is
' assembled from column lists built over the local INFORMATION_SCHEMA rows and executed as CREATE
' or ALTER. An index on the key columns can follow, and the procedure name is then written back to
' the configuration. Proveedor = 1 selects an Oracle source pulled through OPENQUERY into a temp
' table; any other value reads the source by four-part name.
Imports Oracle.ManagedDataAccess.Client
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.ModFunciones
Namespace eBOOK
Public Class CLS_ACTUALIZABOOKVIRTUAL
    ''' <summary>
    ''' Connection string for the source server, set by GenerateStoredProcedure before either schema
    ''' reader runs. It is an Oracle descriptor form when Proveedor = 1 and a
    ''' server/uid/pwd/database form otherwise.
    ''' </summary>
    Private connString As String
    ''' <summary>
    ''' Column list of the source table. It is Nothing after either schema reader fails, which stops
    ''' GenerateStoredProcedure before any SQL is built.
    ''' </summary>
    Private dtSchemaOrigen As DataTable
    ''' <summary>
    ''' Builds and installs the sync procedure for block cve_bloq. Exceptions are caught and shown
    ''' in a message box, not rethrown. Missing configuration gives a warning and an early exit, and
    ''' an unknown key column exits silently, so the caller cannot tell success from failure.
    ''' Create_Index adds a CREATE INDEX over the key columns after the procedure has been
    ''' installed.
    ''' </summary>
    Public Sub GenerateStoredProcedure(ByVal cve_bloq As Integer, ByVal Create_Index As Boolean, Optional Proveedor As Integer = 0)
        Try

            Dim dr As DataRow
            Dim strTipoDato As String
            Dim maxLong As Integer
            Dim ColName As String
            Dim storedProcedure As String
            Dim columnas As String = ""
            Dim columnasRepl As String = ""
            Dim declaredVars As String
            Dim strColumnLike As String = ""
            Dim qrColsTtl As String = ""
            Dim ColKey As String
            Dim stringColS As String
            Dim vBOOK_INS As String = ""
            Dim vBOOK_ORIG_INS As String = ""
            Dim vBOOK_UPD As String = ""
            Dim vBOOK_STR_COND_UPD As String = ""
            Dim sSP As String
            Dim intResulset As Integer
            Dim dtsp As DataTable
            Dim sCreateAlter As String
            Dim bExisteSP As Boolean
            Dim mTable As String
            Dim vBOOK_SEL_ORIG_INS As String = ""
            Dim VBF_colskey As String

            ' The destination name comes from the block number. For cve_bloq 12 it is dbENCV12,
            ' which also gives the procedure name usp_CLS_ACTUALIZA_dbENCV12 and the index prefix
            ' IDX_dbENCV12. Because cve_bloq is an Integer, this name needs no escaping wherever
            ' it is concatenated.
            mTable = "dbENCV" & cve_bloq
            Dim dt_conf As DataTable
            ' Only the first returned row supplies connection data, but every row is visited later
            ' for its UKEYCOL key column.
            daConfig.DataAdapter.SelectCommand.CommandText = "SELECT * FROM dbCONF_TRANSFVIRTUAL WHERE UCVE_BLOQ = " & cve_bloq
            dt_conf = New DataTable("CONFTRANSFVIRTUAL")
            daConfig.DataAdapter.Fill(dt_conf)

            Dim oWserve As String
            Dim oWInst As String
            Dim oWProtocol As String
            Dim oWPort As String
            Dim oWuser As String
            Dim oWDATABASE As String
            Dim oWTABLE As String
            Dim oWSCHEMA As String
            If dt_conf.Rows.Count > 0 Then
                dr = dt_conf.Rows(0)
                ' The Oracle path requires server, user, password, database, table, service name,
                ' protocol and port to be non-blank. UTABLESCHEMA is not required because the
                ' configured user acts as the table owner.
                If Proveedor = 1 Then
                    If dr("USERVIDOR").ToString.Trim <> String.Empty AndAlso dr("UUSUARIO").ToString.Trim <> String.Empty AndAlso dr("UPASSWORD").ToString.Trim <> String.Empty AndAlso dr("UDATABASE").ToString.Trim <> String.Empty AndAlso dr("UTABLE").ToString.Trim <> String.Empty AndAlso dr("UDATABASE").ToString.Trim <> String.Empty AndAlso dr("SERVICE_NAME").ToString.Trim() <> String.Empty AndAlso dr("PROTOCOLO").ToString.Trim() <> String.Empty AndAlso dr("PUERTO").ToString.Trim <> String.Empty Then
                        oWserve = dr("USERVIDOR").ToString.Trim
                        oWDATABASE = dr("UDATABASE").ToString.Trim
                        oWTABLE = dr("UTABLE").ToString.Trim
                        oWInst = dr("SERVICE_NAME").ToString
                        oWProtocol = dr("PROTOCOLO").ToString.Trim()
                        oWPort = dr("PUERTO").ToString.Trim
                        oWuser = dr("UUSUARIO").ToString.Trim
                        ' Builds a descriptor-style data source from protocol, host, port and
                        ' service name. SERVICE_NAME and the password are used as stored, without
                        ' trimming.
                        connString = String.Format("Data Source=(DESCRIPTION=(ADDRESS=(PROTOCOL={0})(HOST={1})(PORT={2}))(CONNECT_DATA=(SERVICE_NAME={3})));User Id = {4}; Password = {5}; Connection Timeout=60; ", oWProtocol, oWserve, oWPort, oWInst, oWuser, dr("UPASSWORD").ToString())
                    Else
                        MessageBox.Show("No es posible realizar el stored procedure, debido a que falta informacion en dbCONF_TRANSFVIRTUAL", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                Else
                    ' The non-Oracle path requires UTABLESCHEMA instead, because this source is
                    ' addressed later as server.database.schema.table.
                    If dr("USERVIDOR").ToString.Trim <> String.Empty AndAlso dr("UUSUARIO").ToString.Trim <> String.Empty AndAlso dr("UPASSWORD").ToString.Trim <> String.Empty AndAlso dr("UDATABASE").ToString.Trim <> String.Empty AndAlso dr("UTABLESCHEMA").ToString.Trim <> String.Empty AndAlso dr("UTABLE").ToString.Trim <> String.Empty Then
                        oWserve = dr("USERVIDOR").ToString.Trim
                        oWDATABASE = dr("UDATABASE").ToString.Trim
                        oWSCHEMA = dr("UTABLESCHEMA").ToString.Trim
                        oWTABLE = dr("UTABLE").ToString.Trim
                        connString = "server=" & oWserve & ";uid=" & dr("UUSUARIO").ToString.Trim & ";pwd=" & dr("UPASSWORD").ToString.Trim & ";database=" & oWDATABASE
                    Else
                        MessageBox.Show("No es posible realizar el stored procedure, debido a que falta informacion en dbCONF_TRANSFVIRTUAL", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If
            Else
                MessageBox.Show("No es posible realizar el stored procedure, debido a que falta informacion en dbCONF_TRANSFVIRTUAL", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The local table's columns, in the order returned, drive every generated column list,
            ' so all those lists share the same order.
            daConfig.DataAdapter.SelectCommand.CommandText = "SELECT COLUMN_NAME, DATA_TYPE, CHARACTER_MAXIMUM_LENGTH FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = '" & mTable & "'"

            Dim dt As New DataTable("CAMPOS")
            daConfig.DataAdapter.Fill(dt)
            If Proveedor = 1 Then
                ' The configured user is passed as owner, matching the owner.table prefix used
                ' later inside OPENQUERY.
                obtenSchemaOrigenOracle(oWuser, oWTABLE)
            Else
                obtenSchemaOrigen(oWTABLE)
            End If
            If dtSchemaOrigen Is Nothing Then
                Exit Sub
            End If
            '************************************************************************************
            'Obtener el código del stored procedure que actualiza la tabla a partir del resulset que 
            'contiene la definición del proceso


            stringColS = "IDX_" & mTable
            ' Each configuration row can name one key column; rows with a blank UKEYCOL are
            ' skipped. With char key KEY1 and int key KEY2, the loop produces
            ' IDX_dbENCV12_KEY1_KEY2, "[KEY1], [KEY2]" and "RTRIM([KEY1]) = RTRIM(@KEY1) AND
            ' [KEY2] = @KEY2" once the trailing separators are trimmed. The loop reuses dr, so the
            ' first configuration row is no longer held after this point.
            For Each dr In dt_conf.Rows
                ColKey = dr("UKEYCOL").ToString().Trim()
                If Not ColKey Is Nothing AndAlso Not ColKey.Trim() = String.Empty Then
                    Dim drs As DataRow() = dt.Select("COLUMN_NAME = '" & EscapeLiteral(ColKey.Trim()) & "'", "", DataViewRowState.CurrentRows)
                    If drs.Length > 0 Then
                        Dim tipoDatoCol As String = UCase(drs(0)("DATA_TYPE").ToString().Trim())
                        stringColS = stringColS + "_" + ColKey.Trim()

                        qrColsTtl = qrColsTtl + "[" + ColKey.Trim() + "], "
                        ' Key columns of type CHAR, NCHAR or NVARCHAR are compared through RTRIM
                        ' so trailing padding does not prevent a match. VARCHAR keys take the
                        ' plain equality branch.
                        If tipoDatoCol = "CHAR" Or tipoDatoCol = "NVARCHAR" Or tipoDatoCol = "NCHAR" Then
                            strColumnLike = strColumnLike + "RTRIM([" + ColKey + "]) = RTRIM(@" + ColKey + ") AND "
                        Else
                            strColumnLike = strColumnLike + "[" + ColKey + "] = @" + ColKey + " AND "
                        End If
                    Else
                        ' A key column that does not exist in the local table ends generation with
                        ' no message.
                        Exit Sub
                    End If
                End If
            Next
            ' Removes the trailing "AND " (4 characters) and ", " (2 characters). With no key
            ' column configured, both strings are empty, so the negative length makes Mid throw
            ' and control reaches the Catch.
            strColumnLike = Mid(strColumnLike, 1, strColumnLike.Length - 4)
            qrColsTtl = Mid(qrColsTtl, 1, qrColsTtl.Length - 2)
            If dt.Rows.Count > 0 Then
                declaredVars = ""
                ' ColKey is reset to the first local column. It feeds the generated COUNT and the
                ' IS NULL tests of both anti-joins, so that column's position matters.
                ColKey = dt.Rows(0)("COLUMN_NAME").ToString().Trim()
                For Each dr In dt.Rows
                    'GET DATA TYPE
                    strTipoDato = dr("DATA_TYPE").ToString().Trim
                    ColName = dr("COLUMN_NAME").ToString().Trim()

                    ' A column is kept only if its type is in this list or is VARCHAR. Any other
                    ' type, for example DATE or UNIQUEIDENTIFIER, is left out of every generated
                    ' list.
                    If Not (UCase(strTipoDato) <> "CHAR" And UCase(strTipoDato) <> "NVARCHAR" _
                        And UCase(strTipoDato) <> "NCHAR" And UCase(strTipoDato) <> "INT" _
                        And UCase(strTipoDato) <> "FLOAT" And UCase(strTipoDato) <> "BIGINT" _
                        And UCase(strTipoDato) <> "SMALLINT" And UCase(strTipoDato) <> "DATETIME" _
                        And UCase(strTipoDato) <> "SMALLDATETIME" And UCase(strTipoDato) <> "NUMERIC" _
                        And UCase(strTipoDato) <> "DECIMAL" And UCase(strTipoDato) <> "BINARY" And UCase(strTipoDato) <> "BIT" _
                        And UCase(strTipoDato) <> "MONEY" And UCase(strTipoDato) <> "REAL" _
                        And UCase(strTipoDato) <> "SMALLDATETIME" And UCase(strTipoDato) <> "SMALLMONEY") _
                        Or UCase(strTipoDato) = "VARCHAR" Then
                        ' A column kept here must pass isReservedName and exist in the source. It
                        ' is then appended to every list at the same position, which keeps the
                        ' INSERT columns, VALUES, cursor SELECT and FETCH INTO variables aligned.
                        If Not isReservedName(ColName) Then
                            If Not ExisteenOrigen(ColName) Then
                                Continue For
                            End If
                            ' Character columns with a known length get a sized DECLARE and RTRIM
                            ' wrapping. A length of -1 means MAX, so nvarchar with -1 declares
                            ' nvarchar(MAX), while a length of 50 declares nvarchar(50).
                            If Not IsDBNull(dr("CHARACTER_MAXIMUM_LENGTH")) AndAlso (UCase(strTipoDato) = "CHAR" Or UCase(strTipoDato) = "NCHAR" Or UCase(strTipoDato) = "NVARCHAR" Or UCase(strTipoDato) = "VARCHAR") Then
                                If IsNumeric(dr("CHARACTER_MAXIMUM_LENGTH")) AndAlso CInt(dr("CHARACTER_MAXIMUM_LENGTH")) >= -1 Then

                                    columnas = columnas + "@" + dr("COLUMN_NAME").ToString().Trim() + ","
                                    vBOOK_STR_COND_UPD = vBOOK_STR_COND_UPD + "[" + dr("COLUMN_NAME").ToString().Trim() + "],"
                                    maxLong = CInt(dr("CHARACTER_MAXIMUM_LENGTH"))
                                    declaredVars = declaredVars & ("DECLARE @" + dr("COLUMN_NAME").ToString().Trim() + " " + strTipoDato _
                                                            + "(" & If(maxLong = -1, "MAX", maxLong) & ")" & vbCrLf)
                                    columnasRepl = columnasRepl + "RTRIM([" + dr("COLUMN_NAME").ToString().Trim() + "]),"
                                    vBOOK_UPD = vBOOK_UPD + "[" + dr("COLUMN_NAME").ToString().Trim() + "] = " + "RTRIM(@" + dr("COLUMN_NAME").ToString().Trim() + "),"
                                    vBOOK_INS = vBOOK_INS + "RTRIM(@" + dr("COLUMN_NAME").ToString().Trim() + "),"
                                    vBOOK_SEL_ORIG_INS = vBOOK_SEL_ORIG_INS + "RTRIM(ORIGEN.[" + dr("COLUMN_NAME").ToString().Trim() + "]),"
                                    ' Builds the row-equality predicate for a character column.
                                    ' Both sides are right-trimmed, the source side is forced to
                                    ' one collation, and two NULLs count as equal. Rows therefore
                                    ' match on every selected column, not only on the keys.
                                    vBOOK_ORIG_INS = vBOOK_ORIG_INS + "(RTRIM(ORIGEN.[" + dr("COLUMN_NAME").ToString().Trim() + "]) COLLATE Modern_Spanish_CI_AS = RTRIM(DESTINO.[" + dr("COLUMN_NAME").ToString().Trim() + "]) OR (ORIGEN.[" + dr("COLUMN_NAME").ToString().Trim() + "] IS NULL AND DESTINO.[" + dr("COLUMN_NAME").ToString().Trim() + "] IS NULL)) AND "
                                End If
                            Else
                                ' Non-character columns are declared without a length and compared
                                ' and assigned directly, with no RTRIM.
                                columnas = columnas + "@" + dr("COLUMN_NAME").ToString().Trim() + ","
                                vBOOK_STR_COND_UPD = vBOOK_STR_COND_UPD + "[" + dr("COLUMN_NAME").ToString().Trim() + "],"
                                maxLong = 0
                                declaredVars = declaredVars + "DECLARE @" + dr("COLUMN_NAME").ToString().Trim() + " " + strTipoDato + vbCrLf
                                columnasRepl = columnasRepl + "[" + dr("COLUMN_NAME").ToString().Trim() + "],"
                                vBOOK_UPD = vBOOK_UPD + "[" + dr("COLUMN_NAME").ToString().Trim() + "] = " + "@" + dr("COLUMN_NAME").ToString().Trim() + ","
                                vBOOK_INS = vBOOK_INS + "@" + dr("COLUMN_NAME").ToString().Trim() + ","
                                vBOOK_SEL_ORIG_INS = vBOOK_SEL_ORIG_INS + "ORIGEN.[" + dr("COLUMN_NAME").ToString().Trim() + "],"
                                vBOOK_ORIG_INS = vBOOK_ORIG_INS + "(ORIGEN.[" + dr("COLUMN_NAME").ToString().Trim() + "]  = DESTINO.[" + dr("COLUMN_NAME").ToString().Trim() + "] OR (ORIGEN.[" + dr("COLUMN_NAME").ToString().Trim() + "] IS NULL AND DESTINO.[" + dr("COLUMN_NAME").ToString().Trim() + "] IS NULL)) AND "
                            End If
                        End If

                    End If
                Next
                'sobra el ultimo "," de columnas
                columnas = Mid(columnas, 1, columnas.Length - 1)
                ' vBOOK_STR_COND_UPD and vBOOK_UPD keep their trailing commas because fixed column
                ' names or ESTATUS_ACT = 1 always follow them.
                columnasRepl = Mid(columnasRepl, 1, columnasRepl.Length - 1)
                ' Appends values for the six fixed columns used by the cursor INSERT: CVE_BLOQ,
                ' FHA_ALTA, USUARIO, NUM_DOC, ESTATUS_ACT and CONT_ENC. For columns A (int) and B
                ' (char) and block 12, the result is "@A,RTRIM(@B),12,getdate(),'login',
                ' @nuevofolio, 1, 1".
                vBOOK_INS = vBOOK_INS & cve_bloq & ",getdate(),'" & EscapeLiteral(gUSUARIO.Login) & "', @nuevofolio, 1, 1"
                vBOOK_UPD = vBOOK_UPD & " ESTATUS_ACT = 1"
                vBOOK_SEL_ORIG_INS = Mid(vBOOK_SEL_ORIG_INS, 1, vBOOK_SEL_ORIG_INS.Length - 1)
                ' Removes the final "AND " so the predicate can sit inside the ON parentheses.
                vBOOK_ORIG_INS = Mid(vBOOK_ORIG_INS, 1, vBOOK_ORIG_INS.Length - 4)

                ' The query returns a row only when the procedure already exists, and that row
                ' decides whether ALTER or CREATE is used.
                sSP = "IF OBJECT_ID('dbo.usp_CLS_ACTUALIZA_" & mTable & "') IS NOT NULL " & vbCrLf
                sSP = sSP & "SELECT 1 AS RESPUESTA"
                daConfig.DataAdapter.SelectCommand.CommandText = sSP
                dtsp = New DataTable("Respuesta")
                daConfig.DataAdapter.Fill(dtsp)

                If dtsp.Rows.Count > 0 Then
                    sCreateAlter = "ALTER PROCEDURE [dbo].[usp_CLS_ACTUALIZA_" & mTable & "] " & vbCrLf
                    bExisteSP = True
                Else
                    sCreateAlter = "CREATE PROCEDURE [dbo].[usp_CLS_ACTUALIZA_" & mTable & "] " & vbCrLf
                    bExisteSP = False
                End If

                storedProcedure = "SET ANSI_NULLS ON" & vbCrLf
                storedProcedure = storedProcedure & "GO" & vbCrLf
                storedProcedure = storedProcedure & "SET ANSI_WARNINGS ON" & vbCrLf
                storedProcedure = storedProcedure & "GO" & vbCrLf


                storedProcedure = "-- Author:		Mario Soto" & vbCrLf
                storedProcedure = storedProcedure & "-- Create date: " & Now & vbCrLf
                storedProcedure = storedProcedure & "-- Description:	Procedimiento de actualización de Books Virtuales" & vbCrLf
                storedProcedure = storedProcedure & "-- Clase/Modulo: CLS_ACTUALIZABOOKVIRTUAL" & vbCrLf
                storedProcedure = storedProcedure & "-- =============================================" & vbCrLf
                storedProcedure = storedProcedure & sCreateAlter
                storedProcedure = storedProcedure & "@cve_bloq int, @folioAct int" & vbCrLf
                storedProcedure = storedProcedure & "AS" & vbCrLf
                storedProcedure = storedProcedure & "BEGIN" & vbCrLf
                storedProcedure = storedProcedure & "-- SET NOCOUNT ON added to prevent extra result sets from" & vbCrLf
                storedProcedure = storedProcedure & "-- interfering with SELECT statements." & vbCrLf
                storedProcedure = storedProcedure & "SET NOCOUNT ON;" & vbCrLf
                storedProcedure = storedProcedure & "" & vbCrLf
                storedProcedure = storedProcedure & "/*****************************************************************************************" & vbCrLf
                storedProcedure = storedProcedure & "Variables" & vbCrLf
                storedProcedure = storedProcedure & "******************************************************************************************/" & vbCrLf
                storedProcedure = storedProcedure & declaredVars
                storedProcedure = storedProcedure & "" & vbCrLf
                storedProcedure = storedProcedure & "DECLARE @contador bigint" & vbCrLf
                storedProcedure = storedProcedure & "DECLARE @existentes int" & vbCrLf
                storedProcedure = storedProcedure & "DECLARE @inserciones int" & vbCrLf
                storedProcedure = storedProcedure & "DECLARE @borrados int" & vbCrLf
                storedProcedure = storedProcedure & "DECLARE @primeraAct int" & vbCrLf
                storedProcedure = storedProcedure & "DECLARE @Actualizados int" & vbCrLf
                storedProcedure = storedProcedure & "DECLARE @nuevofolio int" & vbCrLf
                storedProcedure = storedProcedure & "" & vbCrLf
                storedProcedure = storedProcedure & "select @contador = isnull(@contador,0)" & vbCrLf
                storedProcedure = storedProcedure & "select @existentes = isnull(@existentes,0)" & vbCrLf
                storedProcedure = storedProcedure & "select @inserciones = isnull(@inserciones,0)" & vbCrLf
                storedProcedure = storedProcedure & "select @borrados = isnull(@borrados,0)" & vbCrLf
                storedProcedure = storedProcedure & "" & vbCrLf
                ' @primeraAct counts the non-null values of the first local column. Zero selects
                ' the initial bulk-load branch; otherwise the incremental cursor branch runs.
                storedProcedure = storedProcedure & "SELECT @primeraAct = COUNT(" & ColKey & ") FROM [" & mTable & "]" & vbCrLf
                storedProcedure = storedProcedure & "	select @primeraAct = isnull(@primeraAct,0)" & vbCrLf
                storedProcedure = storedProcedure & "" & vbCrLf

                If Proveedor = 1 Then
                    Dim tcolumnas As String
                    tcolumnas = Mid(vBOOK_STR_COND_UPD, 1, vBOOK_STR_COND_UPD.Length - 1)
                    ' The Oracle source is staged in #VBTemp. The table is created empty with the
                    ' local column types (WHERE 1>2 returns no rows), then filled through the
                    ' linked server "<server>-<database>". Brackets are stripped from the column
                    ' names for the inner query, and quotes are doubled because that query is
                    ' itself a string literal.
                    storedProcedure = storedProcedure & String.Format("Select {0} into #VBTemp from {1} where 1>2", tcolumnas, mTable) & vbCrLf
                    storedProcedure = storedProcedure & "INSERT #VBTemp " & vbCrLf
                    storedProcedure = storedProcedure & "SELECT * FROM OPENQUERY(" & QuoteIdentifier(oWserve & "-" & oWDATABASE) & ",'SELECT " & EscapeLiteral(tcolumnas.Replace("[", "").Replace("]", "")) & " FROM " & EscapeLiteral(oWuser & "." & oWTABLE) & "')" & vbCrLf
                End If

                storedProcedure = storedProcedure & "" & vbCrLf
                storedProcedure = storedProcedure & "    IF @primeraAct = 0" & vbCrLf
                storedProcedure = storedProcedure & "    BEGIN" & vbCrLf
                If Proveedor = 1 Then
                    ' On the first load every source row is copied and stamped with the block, the
                    ' current time, the current login, NUM_DOC 1 and ESTATUS_ACT 1.
                    storedProcedure = storedProcedure & "        INSERT " & mTable & " (" & vBOOK_STR_COND_UPD & " CVE_BLOQ, FHA_ALTA, USUARIO, NUM_DOC, ESTATUS_ACT)" & vbCrLf
                    storedProcedure = storedProcedure & "        SELECT " & vBOOK_STR_COND_UPD & " " & cve_bloq & ",getdate(),'" & EscapeLiteral(gUSUARIO.Login) & "', 1, 1  FROM #VBTemp " & vbCrLf
                Else
                    storedProcedure = storedProcedure & "        INSERT " & mTable & " (" & vBOOK_STR_COND_UPD & " CVE_BLOQ, FHA_ALTA, USUARIO, NUM_DOC, ESTATUS_ACT)" & vbCrLf
                    storedProcedure = storedProcedure & "        SELECT " & vBOOK_STR_COND_UPD & " " & cve_bloq & ",getdate(),'" & EscapeLiteral(gUSUARIO.Login) & "', 1, 1  FROM " & QuoteIdentifier(oWserve) & "." & QuoteIdentifier(oWDATABASE) & "." & QuoteIdentifier(oWSCHEMA) & "." & QuoteIdentifier(oWTABLE) & vbCrLf
                End If
                ' The stored folio is the number of rows inserted plus one, so 500 copied rows
                ' leave FOL_ACT at 501.
                storedProcedure = storedProcedure & "        SET @Actualizados = @@RowCount + 1" & vbCrLf
                storedProcedure = storedProcedure & "" & vbCrLf
                ' NUM_DOC is then overwritten with CVE_ENC on every row of the table.
                storedProcedure = storedProcedure & "        UPDATE " & mTable & " SET NUM_DOC = CVE_ENC" & vbCrLf
                storedProcedure = storedProcedure & "        UPDATE dbCONF_BLOQ SET FOL_ACT = @Actualizados WHERE CVE_BLOQ = @cve_bloq" & vbCrLf
                storedProcedure = storedProcedure & "" & vbCrLf
                storedProcedure = storedProcedure & "    END" & vbCrLf
                storedProcedure = storedProcedure & "    ELSE" & vbCrLf
                storedProcedure = storedProcedure & "    BEGIN" & vbCrLf
                storedProcedure = storedProcedure & "" & vbCrLf
                storedProcedure = storedProcedure & "        -- OBTENGO EL NUMERO DE FOLIO PARA EL NUMERO DE DOCUMENTO	SET @nuevofolio = @folioAct" & vbCrLf
                ' The incremental branch continues numbering from the stored FOL_ACT.
                storedProcedure = storedProcedure & "           SELECT @nuevofolio = FOL_ACT FROM dbCONF_BLOQ WHERE CVE_BLOQ = @cve_bloq" & vbCrLf
                storedProcedure = storedProcedure & "" & vbCrLf
                ' The cursor selects source rows that have no destination row equal on every
                ' selected column, which covers both new and changed rows. The IS NULL test relies
                ' on matched destination rows having a non-null first column.
                storedProcedure = storedProcedure & "        DECLARE #VIRTUALORIGENCURSOR CURSOR LOCAL" & vbCrLf
                storedProcedure = storedProcedure & "        FOR " & vbCrLf
                If Proveedor = 1 Then
                    storedProcedure = storedProcedure & "            SELECT " & vBOOK_SEL_ORIG_INS & "  FROM #VBTemp ORIGEN LEFT JOIN " & mTable & " DESTINO ON (" & vBOOK_ORIG_INS & ") WHERE DESTINO." & ColKey & " IS NULL" & vbCrLf
                Else
                    storedProcedure = storedProcedure & "            SELECT " & vBOOK_SEL_ORIG_INS & "  FROM " & QuoteIdentifier(oWserve) & "." & QuoteIdentifier(oWDATABASE) & "." & QuoteIdentifier(oWSCHEMA) & "." & QuoteIdentifier(oWTABLE) & " ORIGEN LEFT JOIN " & mTable & " DESTINO ON (" & vBOOK_ORIG_INS & ") WHERE DESTINO." & ColKey & " IS NULL" & vbCrLf
                End If
                storedProcedure = storedProcedure & "" & vbCrLf
                storedProcedure = storedProcedure & "        OPEN #VIRTUALORIGENCURSOR" & vbCrLf
                storedProcedure = storedProcedure & "        FETCH #VIRTUALORIGENCURSOR" & vbCrLf
                ' The variables in INTO follow the same column order as the cursor SELECT, which
                ' keeps fetched values aligned with their variables.
                storedProcedure = storedProcedure & "        INTO " & columnas & vbCrLf
                storedProcedure = storedProcedure & "" & vbCrLf
                storedProcedure = storedProcedure & "        WHILE @@FETCH_STATUS = 0" & vbCrLf
                storedProcedure = storedProcedure & "        BEGIN" & vbCrLf
                storedProcedure = storedProcedure & "" & vbCrLf
                ' A fetched row is matched by key columns only. If the update touches a row, it
                ' counts as existing; otherwise a new row is inserted using the current folio
                ' before the folio is incremented. With FOL_ACT 501, two new rows get 501 and 502,
                ' and 503 is stored afterwards.
                storedProcedure = storedProcedure & "            UPDATE [" & mTable & "] SET " & vBOOK_UPD & " WHERE " & strColumnLike & vbCrLf
                storedProcedure = storedProcedure & "            SET @Actualizados = @@ROWCOUNT" & vbCrLf
                storedProcedure = storedProcedure & "            IF @Actualizados > 0" & vbCrLf
                storedProcedure = storedProcedure & "            BEGIN" & vbCrLf
                storedProcedure = storedProcedure & "                SET @existentes = @existentes + 1	" & vbCrLf
                storedProcedure = storedProcedure & "            END" & vbCrLf
                storedProcedure = storedProcedure & "            ELSE" & vbCrLf
                storedProcedure = storedProcedure & "            BEGIN" & vbCrLf
                storedProcedure = storedProcedure & "               INSERT INTO [" & mTable & "] (" & vBOOK_STR_COND_UPD & "CVE_BLOQ,FHA_ALTA,USUARIO, NUM_DOC, ESTATUS_ACT, CONT_ENC) VALUES(" & vBOOK_INS & ")" & vbCrLf
                storedProcedure = storedProcedure & "               SET @inserciones = @inserciones + 1" & vbCrLf
                storedProcedure = storedProcedure & "               SET @nuevofolio = @nuevofolio + 1 " & vbCrLf
                storedProcedure = storedProcedure & "            END" & vbCrLf
                storedProcedure = storedProcedure & "               " & vbCrLf
                storedProcedure = storedProcedure & "            SET @contador = @contador + 1" & vbCrLf
                ' Progress is written to UAVANCEACT after every fetched row.
                storedProcedure = storedProcedure & "            UPDATE dbCONF_TRANSFVIRTUAL SET UAVANCEACT = @contador WHERE UCVE_BLOQ = @cve_bloq" & vbCrLf
                storedProcedure = storedProcedure & "            FETCH #VIRTUALORIGENCURSOR" & vbCrLf
                storedProcedure = storedProcedure & "            INTO " & columnas & vbCrLf
                storedProcedure = storedProcedure & "" & vbCrLf
                storedProcedure = storedProcedure & "        END" & vbCrLf
                storedProcedure = storedProcedure & "" & vbCrLf
                storedProcedure = storedProcedure & "        CLOSE #VIRTUALORIGENCURSOR" & vbCrLf
                storedProcedure = storedProcedure & "        DEALLOCATE #VIRTUALORIGENCURSOR" & vbCrLf
                storedProcedure = storedProcedure & "" & vbCrLf
                If Proveedor = 1 Then
                    ' Deletes destination rows that have no fully equal source row. Rows updated
                    ' by the cursor now match the source, so only rows whose source row is gone
                    ' are removed.
                    storedProcedure = storedProcedure & "        DELETE " & mTable & "  FROM " & mTable & " DESTINO LEFT JOIN #VBTemp ORIGEN ON (" & vBOOK_ORIG_INS & ") WHERE ORIGEN." & ColKey & " IS NULL" & vbCrLf
                Else
                    storedProcedure = storedProcedure & "        DELETE " & mTable & "  FROM " & mTable & " DESTINO LEFT JOIN " & QuoteIdentifier(oWserve) & "." & QuoteIdentifier(oWDATABASE) & "." & QuoteIdentifier(oWSCHEMA) & "." & QuoteIdentifier(oWTABLE) & " ORIGEN ON (" & vBOOK_ORIG_INS & ") WHERE ORIGEN." & ColKey & " IS NULL" & vbCrLf
                End If
                storedProcedure = storedProcedure & "        SET @borrados = @@ROWCOUNT" & vbCrLf
                storedProcedure = storedProcedure & "" & vbCrLf
                ' Saves the next unused folio for the following run.
                storedProcedure = storedProcedure & "        UPDATE dbCONF_BLOQ SET FOL_ACT = @nuevofolio WHERE CVE_BLOQ = @cve_bloq" & vbCrLf

                storedProcedure = storedProcedure & "" & vbCrLf
                storedProcedure = storedProcedure & "    END" & vbCrLf
                If Proveedor = 1 Then
                    ' The temp table exists only on the Oracle path, so only that path drops it,
                    ' after both branches.
                    storedProcedure = storedProcedure & "	DROP TABLE #VBTemp" & vbCrLf
                End If
                storedProcedure = storedProcedure & "END" & vbCrLf

                ' The full text runs as one batch on the system connection, and the returned count
                ' is not checked.
                intResulset = SqlHelper.ExecuteNonQuery(storedProcedure, [GLOBAL].CONFIG.SystemConnectionString)
                If Create_Index Then
                    VBF_colskey = "CREATE" & vbCrLf
                    ' For the keys above this runs "CREATE INDEX [IDX_dbENCV12_KEY1_KEY2] ON
                    ' [dbo].[dbENCV12] ([KEY1], [KEY2]) ON [PRIMARY]". If the index already
                    ' exists, the statement fails into the Catch after the procedure has already
                    ' been installed, and the name-recording update below is skipped.
                    VBF_colskey = VBF_colskey & "INDEX [" & stringColS & "] ON [dbo].[" & mTable & "] (" & qrColsTtl & ")" & vbCrLf
                    VBF_colskey = VBF_colskey & "ON [PRIMARY]" & vbCrLf
                    intResulset = SqlHelper.ExecuteNonQuery(VBF_colskey, [GLOBAL].CONFIG.SystemConnectionString)
                End If
                ' Records the generated procedure's name in the block's configuration row.
                sSP = "UPDATE dbCONF_TRANSFVIRTUAL SET USTOREDPROCEDURE = 'usp_CLS_ACTUALIZA_" & mTable & "' WHERE UCVE_BLOQ = " & cve_bloq
                intResulset = SqlHelper.ExecuteNonQuery(sSP, [GLOBAL].CONFIG.SystemConnectionString)

            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función GenerateStoreProcedure(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the source table's columns from INFORMATION_SCHEMA on the connString server, matching
    ''' by table name only. On failure it shows the error and sets dtSchemaOrigen to Nothing, which
    ''' the caller checks.
    ''' </summary>
    Private Sub obtenSchemaOrigen(ByVal TablaOrigen As String)
        Try
            Dim clData As New CLS_DATA(connString)
            clData.SetDataAdapter_("SELECT COLUMN_NAME, DATA_TYPE, CHARACTER_MAXIMUM_LENGTH FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = '" & EscapeLiteral(TablaOrigen) & "'")
            dtSchemaOrigen = New DataTable("TablaOrigen")
            clData.DataAdapter.Fill(dtSchemaOrigen)

        Catch ex As Exception
            MessageBox.Show("Error en la función obtenSchemaOrigen(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            dtSchemaOrigen = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Reports whether a local column name appears in dtSchemaOrigen. DataTable.Select compares
    ''' case-insensitively by default, so names differing only in case still match. If an exception
    ''' occurs, the message is shown and the function returns its default value, False, so the
    ''' column is skipped.
    ''' </summary>
    Private Function ExisteenOrigen(ByVal colName As String) As Boolean
        Try
            Dim drs As DataRow() = dtSchemaOrigen.Select("COLUMN_NAME = '" & EscapeLiteral(colName.Trim()) & "'", "", DataViewRowState.CurrentRows)
            If drs.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función ExisteenOrigen(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)

        End Try
    End Function
    ''' <summary>
    ''' Reads the Oracle source columns from all_tab_columns with bound owner and table parameters.
    ''' A lookup that finds nothing yields an empty table, so every column is skipped and the later
    ''' Mid on the empty lists throws. Only COLUMN_NAME is read afterwards, so the DATA_LENGTH
    ''' column here does not need to match the local schema's column names.
    ''' </summary>
    Private Sub obtenSchemaOrigenOracle(ByVal OwnerOrigen As String, ByVal TablaOrigen As String)
        Dim objConn As OracleConnection = Nothing
        Try
            objConn = New OracleConnection(connString)
            objConn.Open()
            Dim da As OracleDataAdapter
            da = New OracleDataAdapter("SELECT COLUMN_NAME,DATA_TYPE,DATA_LENGTH FROM all_tab_columns WHERE OWNER=:owner AND TABLE_NAME=:tabla", objConn)
            da.SelectCommand.Parameters.Add("owner", OracleDbType.Varchar2).Value = OwnerOrigen
            da.SelectCommand.Parameters.Add("tabla", OracleDbType.Varchar2).Value = TablaOrigen
            Dim range_ds As DataSet = New DataSet
            da.Fill(range_ds, "TablaOrigen")
            dtSchemaOrigen = range_ds.Tables(0)
            objConn.Close()
        Catch ex As Exception
            MessageBox.Show("Error en la función obtenSchemaOrigen(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            dtSchemaOrigen = Nothing
        Finally
            ' Runs on both success and failure, so the connection is closed even when Fill throws.
            If objConn IsNot Nothing Then objConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Wraps a name in brackets and doubles any closing bracket inside it; a]b becomes [a]]b].
    ''' </summary>
    Private Shared Function QuoteIdentifier(ByVal name As String) As String
        Return "[" & name.Replace("]", "]]") & "]"
    End Function
    ''' <summary>
    ''' Doubles single quotes for use inside a T-SQL string literal, so O'Neil becomes O''Neil;
    ''' Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function EscapeLiteral(ByVal value As String) As String
        If value Is Nothing Then Return String.Empty
        Return value.Replace("'", "''")
    End Function
End Class
End Namespace
