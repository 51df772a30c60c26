' Shared helpers for a WinForms data tool: keystroke and text filters, SQL quoting helpers, and
' routines that build or sync tables in the database named by CONFIG.CONN_STRING_BOOK. The SQL
' routines compose statement strings, quoting text values with sqlEscape and table or column names
' with sqlIdent, and run them through SqlHelper. inicializaConfig has to run first, because it
' fills the connection strings that the other routines read. reconstructEnc rebuilds a work table
' from a query. The insert, update and delete routines copy DataTable rows into a table and keep
' the FOL_ACT counter in dbCONF_BLOQ in step with the rows they add. Errors are shown in a
' MessageBox rather than rethrown, so callers get a default value or nothing back.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Validations
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.Utils


Namespace eBook
Public Module ModFunciones
    Public Property DesignMode As Boolean

    ''' <summary>
    ''' Filters one keystroke code: returns the code itself to accept it and 0 to reject it. Digits
    ''' are accepted, and so are backspace (8), Enter (13) and a single decimal point. For example,
    ''' 46 with texto "3.5" gives 0, because texto already holds a dot, while 46 with "35" gives 46.
    ''' </summary>
    Public Function SoloNumeros(ByVal Keyascii As Short, ByVal texto As String) As Short

        ' '.' is not in the digit list, so a dot starts out rejected here and is only accepted
        ' again in Case 46 below.
        If InStr("1234567890", Chr(Keyascii)) = 0 Then
            SoloNumeros = 0
        Else
            SoloNumeros = Keyascii
        End If
        Select Case Keyascii
            Case 8 '(retroceso)
                SoloNumeros = Keyascii
            Case 13 '(Intro)
                SoloNumeros = Keyascii
            Case 46 '(.)
                If InStr(texto, ".") = 0 Then SoloNumeros = Keyascii
        End Select
    End Function
    '*****************************************************************************
    '* Name: CaracteresPermitidos *
    '* Purpose: Evita el ingreso de caracteres no validos *
    '* Inputs: String, texto que está siendo ingresado *
    '* Outputs: texto
    '*****************************************************************************

    Public Function CaracteresPermitidos(ByVal texto As String) As String
        ' Keeps only ASCII letters, digits, underscore, space, '.' and ','. Any other character,
        ' including accented letters such as ñ, is dropped. The input is trimmed first, so "  a-b
        ' c! " becomes "ab c".
        Dim allowed, textOut As String
        Dim sec As Integer
        allowed = String.Format("abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ_{0}1234567890.,", Space(1))
        textOut = ""
        ' Mid is 1-based, so the loop runs from 1 to the trimmed length. An empty or all-blank
        ' string gives no iterations and returns "".
        For sec = 1 To texto.Trim().Length
            If InStr(allowed, Mid(texto.Trim(), sec, 1)) <> 0 Then
                textOut = textOut & Mid(texto.Trim(), sec, 1)
            End If
        Next
        Return textOut
    End Function
    ''' <summary>
    ''' Matches FieldName against DataLayer.Functions.ReservedNames, ignoring case and surrounding
    ''' blanks. If anything throws, the message is shown and the function falls through to the
    ''' Boolean default, False.
    ''' </summary>
    Public Function isReservedName(FieldName As String) As Boolean
        Try
            For Each xName As String In DataLayer.Functions.ReservedNames
                If xName.Trim().ToUpper() = FieldName.Trim().ToUpper() Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            MessageBox.Show("Error en la función ModFunciones.ValidateReservedName(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Doubles every apostrophe so the text can sit inside a '...' SQL literal, so O'Neil becomes
    ''' O''Neil. Nothing is returned as Nothing, and an empty string comes back empty.
    ''' </summary>
    Public Function sqlEscape(s As String) As String
        Dim es As String = Nothing

        If s IsNot Nothing Then
            ' all apostrophes are escaped with second "'"
            Dim i As Integer = 0, a As String = s

            While True
                i = a.IndexOf("'", i)

                If i < 0 Then Exit While

                a = a.Insert(i, "'")
                ' Skipping two places steps past both the original quote and the inserted one.
                ' Advancing by one would find the same quote again and loop forever.
                i = i + 2
            End While

            es = a
        End If

        Return es
    End Function
    ''' <summary>
    ''' Wraps a name in square brackets and doubles any ']' inside it, so a]b becomes [a]]b]. A name
    ''' of Nothing throws on Replace.
    ''' </summary>
    Private Function sqlIdent(name As String) As String
        Return "[" & name.Replace("]", "]]") & "]"
    End Function
    ''' <summary>
    ''' Asks INFORMATION_SCHEMA whether a table of that name exists in any schema, with the query
    ''' returning 1 or 0. If the query fails, the error is shown and the function returns the
    ''' Boolean default, False.
    ''' </summary>
    Public Function chkifTableExists(table_name As String) As Boolean
        Try
            Dim sqlstatement As String = "if exists(select table_name from information_schema.tables where table_name = '" & sqlEscape(table_name) & "') select 1; else select 0;"
            Dim wsCount As Integer = SqlHelper.ExecuteScalar(sqlstatement, CONFIG.CONN_STRING_BOOK)
            If wsCount > 0 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            MessageBox.Show("Error en la función MOD_FUNCIONES.chkifTableExists(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds table_name as a snapshot of sqlstatement. The steps are: drop the table, run SELECT
    ''' ... INTO to create it, turn any identity column into a plain numeric column with the same
    ''' name, add the columns from Book.sqlCamposENC, and then stamp every row with block and audit
    ''' values. It returns True when all steps ran. On any error it shows a message and returns
    ''' False, and tables already changed stay as they are.
    ''' </summary>
    Public Function reconstructEnc(sqlstatement As String, table_name As String, Book As CLS_BLOQUE) As Boolean
        Dim dtAltaBook As New DataTable
        Dim sqlConn As SqlConnection = Nothing
        Dim sqlCmd As SqlCommand
        Dim sqlAdapter As SqlDataAdapter
        Dim rows As Integer
        Dim sqlText As String

        Try
            'borrar LA TABLA - posiblemente exista
            sqlText = "if exists(select table_name from information_schema.tables where table_name='" & sqlEscape(table_name) & "') " &
                     vbCrLf & "drop table " & sqlIdent(table_name)
            ' The old copy is dropped first, because SELECT INTO fails if the target table already
            ' exists.
            rows = SqlHelper.ExecuteNonQuery(sqlText, CONFIG.CONN_STRING_BOOK)
            'Crear la tabla con select into
            sqlText = Mid(sqlstatement.Trim(), 1, InStr(sqlstatement.Trim().ToUpper(), "FROM") - 1) & " INTO " & sqlIdent(table_name) & " " & Mid(sqlstatement.Trim(), InStr(sqlstatement.Trim().ToUpper(), "FROM")) & ";" & vbCrLf

            dtAltaBook.Clear()
            ' SELECT INTO returns no rows, so Fill serves only to run the statement. This
            ' connection stays open and is reused for the ALTER below, and the Finally block
            ' disposes it.
            Try
                sqlConn = New SqlConnection(CONFIG.CONN_STRING_BOOK)
                sqlConn.Open()
                sqlCmd = New SqlCommand
                sqlCmd.Connection = sqlConn
                ' The timeout is 999 seconds, which allows for copying large query results.
                sqlCmd.CommandTimeout = 999
                sqlCmd.CommandText = sqlText
                sqlAdapter = New SqlDataAdapter(sqlCmd)
                sqlAdapter.Fill(dtAltaBook)
            Catch ex As Exception
                MessageBox.Show("No pudo copiar los datos al área de trabajo: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
            ' saber si persistió el consecutivo

            sqlText = "SELECT COLUMN_NAME FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = '" & sqlEscape(table_name) & "' AND COLUMNPROPERTY(OBJECT_ID(TABLE_SCHEMA + '.' + TABLE_NAME), COLUMN_NAME, 'isIdentity') = 1;"
            dtAltaBook = SqlHelper.ExecuteDatatable(sqlText, CONFIG.CONN_STRING_BOOK)
            ' An identity column's values can't be set directly. So its values are copied into a
            ' tmp_ numeric(9,0) column, the original is dropped, and the copy is renamed back. The
            ' column keeps its name and values but loses the identity property.
            If dtAltaBook IsNot Nothing AndAlso dtAltaBook.Rows.Count > 0 Then
                sqlText = "ALTER TABLE " & sqlIdent(table_name) & " ADD " & sqlIdent("tmp_" & dtAltaBook.Rows(0).Item("COLUMN_NAME").ToString().Trim()) & " numeric(9,0) ;" & vbCrLf
                rows = SqlHelper.ExecuteNonQuery(sqlText, CONFIG.CONN_STRING_BOOK)
                sqlText = "UPDATE " & sqlIdent(table_name) & " SET " & sqlIdent("tmp_" & dtAltaBook.Rows(0).Item("COLUMN_NAME").ToString().Trim()) & " = " & sqlIdent(dtAltaBook.Rows(0).Item("COLUMN_NAME").ToString().Trim()) & " ;" & vbCrLf
                rows = SqlHelper.ExecuteNonQuery(sqlText, CONFIG.CONN_STRING_BOOK)
                sqlText = "ALTER TABLE " & sqlIdent(table_name) & " DROP COLUMN " & sqlIdent(dtAltaBook.Rows(0).Item("COLUMN_NAME").ToString().Trim()) & " ; "
                rows = SqlHelper.ExecuteNonQuery(sqlText, CONFIG.CONN_STRING_BOOK)
                ' sp_rename takes the bracketed table.column name as a string literal, so that
                ' text goes through sqlEscape as well.
                sqlText = "EXEC sp_rename '" & sqlEscape(sqlIdent(table_name) & "." & sqlIdent("tmp_" & dtAltaBook.Rows(0).Item("COLUMN_NAME").ToString().Trim())) & "', '" & sqlEscape(dtAltaBook.Rows(0).Item("COLUMN_NAME").ToString().Trim()) & "', 'COLUMN' ;" & vbCrLf
                rows = SqlHelper.ExecuteNonQuery(sqlText, CONFIG.CONN_STRING_BOOK)

            End If


            ' This runs on the same open connection and command as the SELECT INTO. sqlCmd is
            ' always set here, because a failure in that block already returned.
            sqlText = "ALTER TABLE " & sqlIdent(table_name) & " ADD " & Book.sqlCamposENC & " ;" & vbCrLf
            sqlCmd.CommandText = sqlText
            sqlAdapter = New SqlDataAdapter(sqlCmd)
            dtAltaBook.Clear()
            sqlAdapter.Fill(dtAltaBook)
            Dim LicenseCode = CONFIG.LicenseCode
            Dim LicenseSerial = CONFIG.LicenseSerial
            ' And binds tighter than Or, so this reads as (code and serial both match) or (project
            ' code matches).
            If (LicenseCode = 82202.0) And (LicenseSerial = "XXXX-XXXX-XXXX-XXXX") Or (CONFIG.ProjectCode = 95230.0) Then
                ' Widens CTA1 to nvarchar(30) and CTA2 through CTA7 to nvarchar(65), all nullable,
                ' and then indexes them together with DEPTO in the same batch.
                sqlText = "ALTER TABLE " & sqlIdent(table_name) & " ALTER COLUMN CTA1 NVARCHAR(30) NULL;" & "ALTER TABLE " & sqlIdent(table_name) & " ALTER COLUMN CTA2 NVARCHAR(65) NULL;" & "ALTER TABLE " & sqlIdent(table_name) & " ALTER COLUMN CTA3 NVARCHAR(65) NULL; ALTER TABLE " & sqlIdent(table_name) & " ALTER COLUMN CTA4 NVARCHAR(65) NULL;" & "ALTER TABLE " & sqlIdent(table_name) & " ALTER COLUMN CTA5 NVARCHAR(65) NULL;" & "ALTER TABLE " & sqlIdent(table_name) & " ALTER COLUMN CTA6 NVARCHAR(65) NULL;" & "ALTER TABLE " & sqlIdent(table_name) & " ALTER COLUMN CTA7 NVARCHAR(65) NULL;"
                sqlText = sqlText & "CREATE NONCLUSTERED INDEX indice_workspace ON " & sqlIdent(table_name) & " ([CTA1],[CTA2],[CTA3],[CTA4],[CTA5],[CTA6],[CTA7],[DEPTO]);"
                rows = SqlHelper.ExecuteNonQuery(sqlText, CONFIG.CONN_STRING_BOOK)
            End If
            ' This UPDATE has no WHERE clause, so it stamps every copied row. NUM_DOC takes the
            ' value of CVE_ENC, CONT_ENC is set to 1, both parent fields are set to 0, and the
            ' current user's initials are recorded.
            sqlText = "UPDATE " & sqlIdent(table_name) & " SET CVE_BLOQ = " & Book.CVE_BLOQ & ", NUM_DOC = CVE_ENC, FHA_ALTA = getdate(), USUARIO = '" & sqlEscape(gUsuario.Iniciales) & "', NUMDOCPADRE = 0, BLQPADRE = 0, CONT_ENC = 1"

            rows = SqlHelper.ExecuteNonQuery(sqlText, CONFIG.CONN_STRING_BOOK)
            Return True

        Catch ex As Exception
            MessageBox.Show("Error en la función ModFunciones.reconstructEnc(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            If sqlConn IsNot Nothing Then sqlConn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Reads the configuration and maps its connection strings to the CONN_STRING_* values used
    ''' throughout. Every routine that touches CONN_STRING_BOOK depends on this having run.
    ''' </summary>
    Sub inicializaConfig()
        Try
            CONFIG.Read()

            CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
            CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
            CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString

        Catch ex As Exception
            MessageBox.Show("Error en la función inicializaConfig(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmRemplaceBooksinWS only when the first report row has a COMMON_TEMPLATE that is a
    ''' real Boolean True. A DBNull value, an empty table or Nothing all skip the dialog. It returns
    ''' the form's QueryResult when the user confirmed with a non-empty result, and "" otherwise.
    ''' </summary>
    Public Function ModifyQuery(ReportQuery As String, ReportChain As String, dtReport As DataTable) As String
        ' The form is built before the Try so that the Finally block can always dispose it,
        ' whether or not it was shown.
        Dim frm = New frmRemplaceBooksinWS(ReportQuery, ReportChain, dtReport)
        ' Setting the return value up front means the Catch path returns "" rather than Nothing.
        ModifyQuery = ""
        Try
            ' solo se ejecuta para reportes propios estandar
            If dtReport IsNot Nothing AndAlso dtReport.Rows.Count > 0 AndAlso GetType(Boolean).Equals(dtReport.Rows(0)("COMMON_TEMPLATE").GetType()) Then
                If dtReport.Rows(0)("COMMON_TEMPLATE") = True Then
                    frm.ShowDialog()
                    If frm.SeleccionOk AndAlso frm.QueryResult <> String.Empty Then
                        Return frm.QueryResult
                    End If
                End If
            End If
            Return ""
        Catch ex As Exception
            MessageBox.Show("Error en la función ModFunciones.ModifyQuery(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            frm.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Inserts one row per DataTable row: the source ID becomes TabPass_ID, every value is quoted
    ''' as text, and the block and audit columns are filled in. After the loop, a single batch
    ''' copies cve_enc into num_doc across the table and raises FOL_ACT by the number of rows, so 3
    ''' rows add 3. If one insert throws, the earlier rows stay and the counter update is skipped.
    ''' </summary>
    Public Sub insertTabPassBook(dtTabPass As DataTable, tableName As String, bookCode As Integer)
        Dim sqlstatement As String
        Dim drPass As DataRow
        Dim rows, i As Integer
        Dim cmp_Head As String = ",TabPass_ID,INICPW,NOMBREPW,PUESTO,NIVEL,EMAIL,CODIGO,IDJEFE,USAR_EMAIL"
        Try
            If dtTabPass.Rows.Count > 0 Then
                For x As Integer = 1 To dtTabPass.Rows.Count
                    drPass = dtTabPass.Rows(x - 1)
                    ' Each insert is its own round trip, with no transaction grouping them.
                    sqlstatement = "insert into " & sqlIdent(tableName) & " (cve_bloq,fha_alta,usuario,numdocpadre,blqpadre " & cmp_Head & ") values (" & bookCode & ",getDate(),'" & sqlEscape(gUsuario.Iniciales) & "',0,0,'" & sqlEscape(drPass("ID").ToString.Trim) & "','" & sqlEscape(drPass("INICPW").ToString.Trim) & "','" & sqlEscape(drPass("NOMBREPW").ToString.Trim) & "','" & sqlEscape(drPass("PUESTO").ToString.Trim) & "','" & sqlEscape(drPass("NIVEL").ToString.Trim) & "','" & sqlEscape(drPass("EMAIL").ToString.Trim) & "','" & sqlEscape(drPass("CODIGO").ToString.Trim) & "','" & sqlEscape(drPass("IDJEFE").ToString.Trim) & "','" & sqlEscape(drPass("USAR_EMAIL").ToString.Trim) & "');"
                    rows = SqlHelper.ExecuteNonQuery(sqlstatement, CONFIG.CONN_STRING_BOOK)
                Next

                ' num_doc is set for every row in the table, not only the new ones, and it takes
                ' the value of cve_enc.
                sqlstatement = "Update " & sqlIdent(tableName) & " set num_doc=cve_enc;UPDATE dbCONF_BLOQ set FOL_ACT=FOL_ACT+" & dtTabPass.Rows.Count & " Where cve_bloq=" & bookCode & ";"
                rows = SqlHelper.ExecuteNonQuery(sqlstatement, CONFIG.CONN_STRING_BOOK)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en InsertTabPassBook: " & ex.Message, "Aviso")
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same insert-then-count pattern as insertTabPassBook, but uses the
    ''' TabPues_ID/CVEPUESS/DESPUESS/NIVEL columns.
    ''' </summary>
    Public Sub insertTabPuessBook(dtTabPass As DataTable, tableName As String, bookCode As Integer)
        Dim sqlstatement As String
        Dim drPass As DataRow
        Dim rows, i As Integer
        Dim cmp_Head As String = ",TabPues_ID,CVEPUESS,DESPUESS,NIVEL"
        Try
            If dtTabPass.Rows.Count > 0 Then
                For x As Integer = 1 To dtTabPass.Rows.Count
                    drPass = dtTabPass.Rows(x - 1)
                    sqlstatement = "insert into " & sqlIdent(tableName) & " (cve_bloq,fha_alta,usuario,numdocpadre,blqpadre " & cmp_Head & ") values (" & bookCode & ",getDate(),'" & sqlEscape(gUsuario.Iniciales) & "',0,0,'" & sqlEscape(drPass("ID").ToString.Trim) & "','" & sqlEscape(drPass("CVEPUESS").ToString.Trim) & "','" & sqlEscape(drPass("DESPUESS").ToString.Trim) & "','" & sqlEscape(drPass("NIVEL").ToString.Trim) & "');"
                    rows = SqlHelper.ExecuteNonQuery(sqlstatement, CONFIG.CONN_STRING_BOOK)
                Next

                sqlstatement = "Update " & sqlIdent(tableName) & " set num_doc=cve_enc;UPDATE dbCONF_BLOQ set FOL_ACT=FOL_ACT+" & dtTabPass.Rows.Count & " Where cve_bloq=" & bookCode & ";"
                rows = SqlHelper.ExecuteNonQuery(sqlstatement, CONFIG.CONN_STRING_BOOK)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en InsertTabPuessBook: " & ex.Message, "Aviso")
        End Try
    End Sub
    ''' <summary>
    ''' Performs an upsert keyed on tabpass_id, with one batch per source row. An existing row gets
    ''' its fields, fha_cambio and ultimousr refreshed. A new row is inserted, including LOGIN, and
    ''' then num_doc is set and FOL_ACT is raised by 1 for that row alone.
    ''' </summary>
    Public Sub updateTabPassBook(dtTabPass As DataTable, tableName As String, bookCode As Integer)
        Dim sqlstatement, sqlupdate As String
        Dim drPass As DataRow
        Dim rows, i As Integer
        Dim cmp_Head As String = ",TabPass_ID,INICPW,NOMBREPW,PUESTO,NIVEL,EMAIL,CODIGO,IDJEFE,USAR_EMAIL,[LOGIN]"
        Try
            If dtTabPass.Rows.Count > 0 Then
                For x As Integer = 1 To dtTabPass.Rows.Count
                    drPass = dtTabPass.Rows(x - 1)
                    sqlstatement = "insert into " & sqlIdent(tableName) & " (cve_bloq,fha_alta,usuario,numdocpadre,blqpadre " & cmp_Head & ") values (" & bookCode & ",getDate(),'" & sqlEscape(gUsuario.Iniciales) & "',0,0,'" & sqlEscape(drPass("ID").ToString.Trim) & "','" & sqlEscape(drPass("INICPW").ToString.Trim) & "','" & sqlEscape(drPass("NOMBREPW").ToString.Trim) & "','" & sqlEscape(drPass("PUESTO").ToString.Trim) & "','" & sqlEscape(drPass("NIVEL").ToString.Trim) & "','" & sqlEscape(drPass("EMAIL").ToString.Trim) & "','" & sqlEscape(drPass("CODIGO").ToString.Trim) & "','" & sqlEscape(drPass("IDJEFE").ToString.Trim) & "','" & sqlEscape(drPass("USAR_EMAIL").ToString.Trim) & "','" & sqlEscape(drPass("LOGIN").ToString.Trim) & "');"
                    ' The UPDATE leaves tabpass_id unchanged, so the second "if not exists" still
                    ' finds the row and doesn't also insert it. Each ID therefore takes exactly
                    ' one of the two branches.
                    sqlupdate = "if exists(select * from " & sqlIdent(tableName) & " where tabpass_id='" & sqlEscape(drPass("ID").ToString.Trim) & "') begin Update " & sqlIdent(tableName) & " set fha_cambio=getDate(),ultimousr='" & sqlEscape(gUsuario.Iniciales) & "',INICPW='" & sqlEscape(drPass("INICPW").ToString.Trim) & "',NOMBREPW='" & sqlEscape(drPass("NOMBREPW").ToString.Trim) & "',PUESTO='" & sqlEscape(drPass("PUESTO").ToString.Trim) & "',NIVEL='" & sqlEscape(drPass("NIVEL").ToString.Trim) & "',EMAIL='" & sqlEscape(drPass("EMAIL").ToString.Trim) & "',CODIGO='" & sqlEscape(drPass("CODIGO").ToString.Trim) & "',IDJEFE='" & sqlEscape(drPass("IDJEFE").ToString.Trim) & "',USAR_EMAIL='" & sqlEscape(drPass("USAR_EMAIL").ToString.Trim) & "', [LOGIN]='" & sqlEscape(drPass("LOGIN").ToString.Trim) & "' where tabpass_id='" & sqlEscape(drPass("ID").ToString.Trim) & "';end; if not exists(select * from " & sqlIdent(tableName) & " where tabpass_id='" & sqlEscape(drPass("ID").ToString.Trim) & "') begin " & sqlstatement & " Update " & sqlIdent(tableName) & " set num_doc=cve_enc;UPDATE dbCONF_BLOQ set FOL_ACT=FOL_ACT+1 Where cve_bloq=" & bookCode & "; end"
                    rows = SqlHelper.ExecuteNonQuery(sqlupdate, CONFIG.CONN_STRING_BOOK)
                Next

            End If
        Catch ex As Exception
            MessageBox.Show("Error en UpdateTabPassBook: " & ex.Message, "Aviso")
        End Try
    End Sub
    ''' <summary>
    ''' Performs the same keyed upsert as updateTabPassBook, matched on tabpues_id. FOL_ACT is
    ''' raised by 1 only when a row is newly inserted.
    ''' </summary>
    Public Sub updateTabPuessBook(dtTabPass As DataTable, tableName As String, bookCode As Integer)
        Dim sqlstatement, sqlupdate As String
        Dim drPass As DataRow
        Dim rows, i As Integer
        Dim cmp_Head As String = ",TabPues_ID,CVEPUESS,DESPUESS,NIVEL"
        Try
            If dtTabPass.Rows.Count > 0 Then
                For x As Integer = 1 To dtTabPass.Rows.Count
                    drPass = dtTabPass.Rows(x - 1)
                    sqlstatement = "insert into " & sqlIdent(tableName) & " (cve_bloq,fha_alta,usuario,numdocpadre,blqpadre " & cmp_Head & ") values (" & bookCode & ",getDate(),'" & sqlEscape(gUsuario.Iniciales) & "',0,0,'" & sqlEscape(drPass("ID").ToString.Trim) & "','" & sqlEscape(drPass("CVEPUESS").ToString.Trim) & "','" & sqlEscape(drPass("DESPUESS").ToString.Trim) & "','" & sqlEscape(drPass("NIVEL").ToString.Trim) & "');"
                    sqlupdate = "if exists(select * from " & sqlIdent(tableName) & " where tabpues_id='" & sqlEscape(drPass("ID").ToString.Trim) & "') begin Update " & sqlIdent(tableName) & " set fha_cambio=getDate(),ultimousr='" & sqlEscape(gUsuario.Iniciales) & "',TabPues_ID='" & sqlEscape(drPass("ID").ToString.Trim) & "',CVEPUESS='" & sqlEscape(drPass("CVEPUESS").ToString.Trim) & "',DESPUESS='" & sqlEscape(drPass("DESPUESS").ToString.Trim) & "',NIVEL='" & sqlEscape(drPass("NIVEL").ToString.Trim) & "'where tabpues_id='" & sqlEscape(drPass("ID").ToString.Trim) & "';end; if not exists(select * from " & sqlIdent(tableName) & " where tabpues_id='" & sqlEscape(drPass("ID").ToString.Trim) & "') begin " & sqlstatement & " Update " & sqlIdent(tableName) & " set num_doc=cve_enc;UPDATE dbCONF_BLOQ set FOL_ACT=FOL_ACT+1 Where cve_bloq=" & bookCode & "; end"
                    rows = SqlHelper.ExecuteNonQuery(sqlupdate, CONFIG.CONN_STRING_BOOK)
                Next

            End If
        Catch ex As Exception
            MessageBox.Show("Error en UpdateTabPuessBook: " & ex.Message, "Aviso")
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the rows whose tabpass_id matches each source ID, one statement at a time. Unlike
    ''' the insert routines, it leaves num_doc and FOL_ACT as they are. An empty DataTable deletes
    ''' nothing.
    ''' </summary>
    Public Sub DeleteTabPassBook(dtTabPass As DataTable, tableName As String)
        Dim sqlstatement As String
        Dim drPass As DataRow
        Dim rows, i As Integer
        Try
            If dtTabPass.Rows.Count > 0 Then
                For x As Integer = 1 To dtTabPass.Rows.Count
                    drPass = dtTabPass.Rows(x - 1)
                    sqlstatement = "delete " & sqlIdent(tableName) & " where tabpass_id='" & sqlEscape(drPass("ID").ToString.Trim) & "';"
                    rows = SqlHelper.ExecuteNonQuery(sqlstatement, CONFIG.CONN_STRING_BOOK)
                Next

            End If
        Catch ex As Exception
            MessageBox.Show("Error en DeleteTabPassBook: " & ex.Message, "Aviso")
        End Try
    End Sub
    ''' <summary>
    ''' Follows the insert-then-count pattern for groups: the source ID goes to Group_ID, and
    ''' FOL_ACT is raised by the number of rows inserted.
    ''' </summary>
    Public Sub insertGroupsBook(dtTabPass As DataTable, tableName As String, bookCode As Integer)
        Dim sqlstatement As String
        Dim drPass As DataRow
        Dim rows, i As Integer
        Dim cmp_Head As String = ",Group_ID,GROUP_NAME,GROUP_DESCRIPTION,NIVEL"
        Try
            If dtTabPass.Rows.Count > 0 Then
                For x As Integer = 1 To dtTabPass.Rows.Count
                    drPass = dtTabPass.Rows(x - 1)
                    sqlstatement = "insert into " & sqlIdent(tableName) & " (cve_bloq,fha_alta,usuario,numdocpadre,blqpadre " & cmp_Head & ") values (" & bookCode & ",getDate(),'" & sqlEscape(gUsuario.Iniciales) & "',0,0,'" & sqlEscape(drPass("ID").ToString.Trim) & "','" & sqlEscape(drPass("GROUP_NAME").ToString.Trim) & "','" & sqlEscape(drPass("GROUP_DESCRIPTION").ToString.Trim) & "','" & sqlEscape(drPass("NIVEL").ToString.Trim) & "');"
                    rows = SqlHelper.ExecuteNonQuery(sqlstatement, CONFIG.CONN_STRING_BOOK)
                Next

                sqlstatement = "Update " & sqlIdent(tableName) & " set num_doc=cve_enc;UPDATE dbCONF_BLOQ set FOL_ACT=FOL_ACT+" & dtTabPass.Rows.Count & " Where cve_bloq=" & bookCode & ";"
                rows = SqlHelper.ExecuteNonQuery(sqlstatement, CONFIG.CONN_STRING_BOOK)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en InsertGroupsBook: " & ex.Message, "Aviso")
        End Try
    End Sub
    ''' <summary>
    ''' Performs a keyed upsert on group_id. Existing groups get their name, description, level and
    ''' change stamp rewritten. Missing groups are inserted, num_doc is set, and FOL_ACT is raised
    ''' by 1 for each insert.
    ''' </summary>
    Public Sub updateGroupsBook(dtTabPass As DataTable, tableName As String, bookCode As Integer)
        Dim sqlstatement, sqlupdate As String
        Dim drPass As DataRow
        Dim rows, i As Integer
        Dim cmp_Head As String = ",Group_ID,Group_Name,Group_Description,NIVEL"
        Try
            If dtTabPass.Rows.Count > 0 Then
                For x As Integer = 1 To dtTabPass.Rows.Count
                    drPass = dtTabPass.Rows(x - 1)
                    sqlstatement = "insert into " & sqlIdent(tableName) & " (cve_bloq,fha_alta,usuario,numdocpadre,blqpadre " & cmp_Head & ") values (" & bookCode & ",getDate(),'" & sqlEscape(gUsuario.Iniciales) & "',0,0,'" & sqlEscape(drPass("ID").ToString.Trim) & "','" & sqlEscape(drPass("GROUP_NAME").ToString.Trim) & "','" & sqlEscape(drPass("GROUP_DESCRIPTION").ToString.Trim) & "','" & sqlEscape(drPass("NIVEL").ToString.Trim) & "');"
                    ' GROUP_ID is rewritten with the same value it is matched on, so the following
                    ' "if not exists" check still sees the row and skips the insert.
                    sqlupdate = "if exists(select * from " & sqlIdent(tableName) & " where group_id='" & sqlEscape(drPass("ID").ToString.Trim) & "') begin Update " & sqlIdent(tableName) & " set fha_cambio=getDate(),ultimousr='" & sqlEscape(gUsuario.Iniciales) & "',GROUP_ID='" & sqlEscape(drPass("ID").ToString.Trim) & "',GROUP_NAME='" & sqlEscape(drPass("GROUP_NAME").ToString.Trim) & "',GROUP_DESCRIPTION='" & sqlEscape(drPass("GROUP_DESCRIPTION").ToString.Trim) & "',NIVEL='" & sqlEscape(drPass("NIVEL").ToString.Trim) & "'where group_id='" & sqlEscape(drPass("ID").ToString.Trim) & "';end; if not exists(select * from " & sqlIdent(tableName) & " where group_id='" & sqlEscape(drPass("ID").ToString.Trim) & "') begin " & sqlstatement & " Update " & sqlIdent(tableName) & " set num_doc=cve_enc;UPDATE dbCONF_BLOQ set FOL_ACT=FOL_ACT+1 Where cve_bloq=" & bookCode & "; end"
                    rows = SqlHelper.ExecuteNonQuery(sqlupdate, CONFIG.CONN_STRING_BOOK)
                Next

            End If
        Catch ex As Exception
            MessageBox.Show("Error en UpdateGroupsBook: " & ex.Message, "Aviso")
        End Try
    End Sub
End Module
End Namespace
