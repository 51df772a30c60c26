' Loads, edits and persists one template record in dbCONF_DOC, and gives shared helpers for
' reading template lists, field definitions and help-table lookups. The keyed constructor fills
' the instance fields from the row through getTemplateConf. Save then picks insert or Update by
' whether the key is still 0, and afterwards saves any cached pages under the resulting key.
' getControlCollection builds an array of CLS_ControlBase from the three field tables returned by
' getTemplateFieldsInfo, optionally after the fixed header fields. Almost every method catches its
' own exceptions and shows a MessageBox, so callers receive Nothing, 0, False or an empty string
' instead of an exception.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.Templates

Namespace eBook
Public Class CLS_PLANTILLA
    ''' <summary>
    ''' Page cache for this template. It stays Nothing until TEMPLATEPAGESCOLLECTION is read or
    ''' assigned, and Save only writes pages that have been cached here.
    ''' </summary>
    Private _arrPages As CLS_TEMPLATEENCPAGES()
    ''' <summary>
    ''' Key of the template row. The value 0 means the template has not been saved yet, which makes
    ''' Save call insert instead of Update.
    ''' </summary>
    Private _cve_doc As Integer = 0
    Private _tipo_doc As Integer = 0
    Private _desc_doc As String = ""
    ''' <summary>
    ''' Defaults to the login of the current global user, so a new template records who created it;
    ''' LoadTemplate overwrites it with the stored value.
    ''' </summary>
    Private _ult_pasw As String = [GLOBAL].gUsuario.Login
    ''' <summary>
    ''' Default height that is kept when the template is new or the ALTO_PNLENC column is null.
    ''' </summary>
    Private _alto_pnlenc As Integer = 256
    ''' <summary>
    ''' The value 0 marks a top-level template. GetAllPlantillas and chkIfTemplateExists keep only
    ''' those rows, and getAllVistasfromTemplate lists the rows whose parent is a given key.
    ''' </summary>
    Private _plantillapadre As Integer = 0
    Private _cve_bloq As Integer = 0
    ''' <summary>
    ''' "A" is the status the rows in chkIfTemplateExists must have. deletelog sets "D", and the
    ''' list and load queries skip rows with that status.
    ''' </summary>
    Private _estatus As Char = "A"
    ''' <summary>
    ''' Only insert writes this value to the COMMON_TEMPLATE column. LoadTemplate does not read it
    ''' back and Update does not change it.
    ''' </summary>
    Private _CommonTemplate As Integer = 0
    ''' <summary>
    ''' Creates an unsaved template with the field defaults, so its key stays 0 until Save inserts
    ''' it.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Sets the key first, because LoadTemplate queries by _cve_doc. If no row is found, the
    ''' defaults remain and a warning is shown.
    ''' </summary>
    Public Sub New(CVE_DOC As Integer)
        _cve_doc = CVE_DOC
        'Cargamos los datos de la plantilla
        LoadTemplate()
    End Sub
    ''' <summary>
    ''' Assigning a non-zero key makes the next Save run an update of that row instead of an insert.
    ''' </summary>
    Public Property CVE_DOC() As Integer
        Get
            Return _cve_doc
        End Get
        Set(ByVal value As Integer)
            _cve_doc = value
        End Set
    End Property
    Public Property TIPO_DOC() As Integer
        Get
            Return _tipo_doc
        End Get
        Set(ByVal value As Integer)
            _tipo_doc = value
        End Set
    End Property
    Public Property DESC_DOC() As String
        Get
            Return _desc_doc
        End Get
        Set(ByVal value As String)
            _desc_doc = value
        End Set
    End Property
    Public Property ULT_PASW() As String
        Get
            Return _ult_pasw
        End Get
        Set(ByVal value As String)
            _ult_pasw = value
        End Set
    End Property
    Public Property ALTO_PNLENC() As Integer
        Get
            Return _alto_pnlenc
        End Get
        Set(ByVal value As Integer)
            _alto_pnlenc = value
        End Set
    End Property
    Public Property PLANTILLAPADRE() As Integer
        Get
            Return _plantillapadre
        End Get
        Set(ByVal value As Integer)
            _plantillapadre = value
        End Set
    End Property
    Public Property CVE_BLOQ() As Integer
        Get
            Return _cve_bloq
        End Get
        Set(ByVal value As Integer)
            _cve_bloq = value
        End Set
    End Property
    Public Property ESTATUS() As Char
        Get
            Return _estatus
        End Get
        Set(ByVal value As Char)
            _estatus = value
        End Set
    End Property
    Public Property CommonTemplate() As Integer
        Get
            Return _CommonTemplate
        End Get
        Set(ByVal value As Integer)
            _CommonTemplate = value
        End Set
    End Property
    ''' <summary>
    ''' Pages are loaded lazily for the current key on the first read. An assigned array replaces
    ''' the cache and is what Save later writes.
    ''' </summary>
    Public Property TEMPLATEPAGESCOLLECTION() As CLS_TEMPLATEENCPAGES()
        Get
            ' The load happens only once. Changing CVE_DOC afterwards does not reload pages that
            ' are already cached.
            If _arrPages Is Nothing Then
                _arrPages = CLS_TEMPLATEENCPAGES.getPageCollection(_cve_doc)
            End If
            Return _arrPages
        End Get
        Set(ByVal value As CLS_TEMPLATEENCPAGES())
            _arrPages = value
        End Set
    End Property
    ''' <summary>
    ''' Copies the first row returned for _cve_doc into the fields. Rows with status "D" are not
    ''' returned, so a deleted template is reported as missing.
    ''' </summary>
    Private Sub LoadTemplate()
        'Cargamos los datos de la plantilla del CVE_DOC recibido en el constructor
        Try
            Dim dt As DataTable = getTemplateConf(_cve_doc)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    ' Integer columns are guarded against DBNull so that the defaults survive.
                    ' String columns go through ToString instead, which turns DBNull into an empty
                    ' string.
                    If Not IsDBNull(dt.Rows(0)("TIPO_DOC")) Then _tipo_doc = dt.Rows(0)("TIPO_DOC")
                    _desc_doc = dt.Rows(0)("DESC_DOC").ToString.Trim
                    _ult_pasw = dt.Rows(0)("ULT_PASW").ToString.Trim
                    If Not IsDBNull(dt.Rows(0)("ALTO_PNLENC")) Then _alto_pnlenc = dt.Rows(0)("ALTO_PNLENC")
                    If Not IsDBNull(dt.Rows(0)("PLANTILLAPADRE")) Then _plantillapadre = dt.Rows(0)("PLANTILLAPADRE")
                    If Not IsDBNull(dt.Rows(0)("CVE_BLOQ")) Then _cve_bloq = dt.Rows(0)("CVE_BLOQ")
                    ' The trimmed text is narrowed to the Char field, keeping its first character.
                    _estatus = dt.Rows(0)("ESTATUS").ToString.Trim
                Else
                    ' An empty table means no active row with this key. A Nothing table, handled
                    ' below, means getTemplateConf failed and has already shown its own error.
                    MessageBox.Show("No pude obtener los datos de la plantilla", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else
                MessageBox.Show("No pude obtener los datos de la plantilla", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_PLANTILLA.LoadTemplate" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub
    ''' <summary>
    ''' Returns the new key after an insert, or the number of rows changed after an update. Pages
    ''' are saved only when that value is positive. On any exception it shows a message and returns
    ''' the Integer default of 0.
    ''' </summary>
    Public Function Save() As Integer
        Try
            'Salvará los datos de la plantilla y de sus páginas
            Dim identity As Integer
            ' Example: a new template whose insert yields 57 gets _cve_doc = 57, and each cached
            ' page is then stamped with TEMPLATEID 57 before it is saved.
            If _cve_doc = 0 Then
                identity = insert()
                ' The key is stored even when insert returned 0. In that case the pages are
                ' skipped, and a later Save tries to insert again.
                _cve_doc = identity
            Else
                identity = Update()
            End If

            'En este momento guardamos los datos de las páginas
            If identity > 0 Then
                ' Pages that were never loaded or assigned are left untouched in the database.
                If _arrPages IsNot Nothing Then
                    If _arrPages.Length > 0 Then
                        For Each pag In _arrPages
                            If pag IsNot Nothing Then
                                ' Each page is tied to the template key before its own save, so
                                ' pages added to a new template point at the key that was just
                                ' inserted.
                                pag.TEMPLATEID = _cve_doc
                                pag.save()
                            End If
                        Next
                    End If
                End If
            End If
            Return identity
        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_PLANTILLA.Save(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Function
    ''' <summary>
    ''' Needs a configured book connection string and a non-empty description; otherwise it shows a
    ''' message and returns 0. The description is cut to its first 20 characters and quotes are
    ''' doubled before the values are joined into the INSERT.
    ''' </summary>
    Public Function insert() As Integer
        'Aqui salvaremos los datos de la plantilla
        Try
            ' Both connection checks happen before any database work, so a missing configuration
            ' never reaches SqlHelper.
            If Not [GLOBAL].CONFIG Is Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK.Trim <> String.Empty Then
                If _desc_doc.Trim <> String.Empty Then


                    'Aqui empezamos a insertar
                    Dim sqlCmd As String = "INSERT INTO dbCONF_DOC " & _
                                               "(TIPO_DOC, DESC_DOC, ULT_PASW, ALTO_PNLENC, PLANTILLAPADRE, CVE_BLOQ, ESTATUS, COMMON_TEMPLATE) " & _
                                               "VALUES(" & _tipo_doc & ",'" & Replace(Mid(_desc_doc, 1, 20), "'", "''") & "','" & Replace(_ult_pasw, "'", "''") & "'," & _alto_pnlenc & "," & _plantillapadre & "," & _cve_bloq & ", '" & _estatus & "'," & _CommonTemplate & "); SELECT @@IDENTITY As 'Identity'"

                    ' The batch inserts the row and then selects @@IDENTITY under the column name
                    ' "Identity", which is read below as the new key.
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable(sqlCmd, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            If Not IsDBNull(dt.Rows(0)("Identity")) Then
                                If IsNumeric(dt.Rows(0)("Identity")) Then
                                    ' Only a numeric, positive identity is returned. Any other
                                    ' result falls through to the Integer default, 0, which Save
                                    ' treats as a failure.
                                    If CInt(dt.Rows(0)("Identity")) > 0 Then
                                        Return dt.Rows(0)("Identity")
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    ' A blank or whitespace description stops the insert, because the trimmed
                    ' check above fails.
                    MessageBox.Show("No recibí el nombre de la plantilla", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("No recibí el parámetro de conexión a la base de datos", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show("Error en Funcion Insert: " & ex.Message)
        End Try

    End Function
    Public Function Update() As Integer
        Try
            ' Quotes in the description are doubled. Unlike insert, this path does not cut the
            ' description to 20 characters.
            Dim sqlcmd As String = "update dbconf_doc set desc_doc = '" & Replace(_desc_doc, "'", "''") & "', alto_pnlenc = " & _alto_pnlenc & " where cve_doc = " & _cve_doc & "; select @@rowcount as Modificados;"
            ' The scalar result is converted implicitly to the Integer return type. An exception
            ' leads to a message and a return value of 0.
            Return SqlHelper.ExecuteScalar(sqlcmd, [GLOBAL].CONFIG.CONN_STRING_BOOK)
        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_PLANTILLA.update(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function
    ''' <summary>
    ''' Soft-deletes the template by setting ESTATUS to "D" and removes its Excel import
    ''' configuration. It returns the number of template rows marked, or 0 when the key is not set
    ''' or an error occurs.
    ''' </summary>
    Public Function deletelog() As Integer
        Try
            ' A key of 0 belongs to an unsaved template, so there is nothing to delete.
            If _cve_doc > 0 Then
                ' Runs before the SQL batch, so its own cleanup has happened even if the batch
                ' below fails.
                CLS_CONFIGIMPORTEXCEL.deleteConfig(_cve_doc)
                ' The delete and the status update run in one transaction. The final SELECT
                ' @@ROWCOUNT reports the rows changed by the UPDATE, not by the delete.
                Dim sqlCmd As String = "begin tran" & _
                                   ";delete from dbExcelImportConf where id_doc=" & _cve_doc & _
                                   ";UPDATE dbCONF_DOC SET ESTATUS = 'D' WHERE CVE_DOC = " & _cve_doc & "; SELECT @@ROWCOUNT;commit tran;"

                Dim affectedRows As Integer

                ' Example: an existing key returns 1, and after that getTemplateConf and the list
                ' queries no longer see the template.
                affectedRows = SqlHelper.ExecuteScalar(sqlCmd, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                Return affectedRows
            Else
                MessageBox.Show("Debe indicar el nombre de plantilla a eliminar", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función deletelog(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function
    ''' <summary>
    ''' Returns every column of the non-deleted row with this key. The result is an empty table when
    ''' no row matches, and Nothing when the query fails, because the result variable is set only
    ''' after Fill.
    ''' </summary>
    Public Shared Function getTemplateConf(CVE_DOC As Integer) As DataTable
        Dim dttemplate As New DataTable
        Dim dtplantillas As DataTable = Nothing
        Try
            ' The ESTATUS filter is what makes LoadTemplate treat a soft-deleted template as not
            ' found.
            Dim query As String = "SELECT * FROM dbCONF_DOC WHERE ESTATUS<>'D' AND CVE_DOC = " & CVE_DOC
            Using conn As New SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
            conn.Open()
            Dim cmd As New SqlCommand()
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = query
            Dim adapter As New SqlDataAdapter(cmd)
            adapter.Fill(dttemplate)
            ' The result is assigned only after a successful Fill, so any exception leaves it as
            ' Nothing.
            dtplantillas = dttemplate
            End Using
        Catch ex As Exception
            MessageBox.Show("Error en la función getTemplateConf(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Callers must check for Nothing as well as for an empty table.
        Return dtplantillas
    End Function
    ''' <summary>
    ''' Fills one DataSet with three tables, named TEXTO, CLAVE and NUMERO, taken from dbDOC_GRL01,
    ''' dbDOC_CVE02 and dbDOC_NUM03 for the template. It returns Nothing if any query fails.
    ''' </summary>
    Public Shared Function getTemplateFieldsInfo(CVE_DOC As Integer) As DataSet
        Dim qryinfo As String
        Dim dsinfo As New DataSet
        Dim dsplantillas As DataSet = Nothing
        Try
            Using conn As New SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
            Dim cmdinfo As New SqlCommand()
            conn.Open()
            cmdinfo.Connection = conn
            cmdinfo.CommandType = CommandType.Text

            'Consultamos la información de los campos TEXTO
            qryinfo = "SELECT * FROM dbDOC_GRL01 WHERE CVE_DOC = " & CVE_DOC
            ' The same command object is reused. Only its text changes between the three queries,
            ' and each query gets a new adapter.
            cmdinfo.CommandText = qryinfo

            Dim adapterinfo As New SqlDataAdapter(cmdinfo)
            ' The table name given to Fill is the name getControlCollection switches on to decide
            ' how each row is mapped.
            adapterinfo.Fill(dsinfo, "TEXTO")

            'consultamos la información de los campos CLAVE
            qryinfo = "SELECT * FROM dbDOC_CVE02 WHERE CVE_DOC = " & CVE_DOC
            cmdinfo.CommandText = qryinfo

            ' A fresh adapter is bound to the command after its text has changed, so this Fill
            ' runs the CLAVE query.
            adapterinfo = New SqlDataAdapter(cmdinfo)
            adapterinfo.Fill(dsinfo, "CLAVE")

            'Consultamos la informacion de los campos NUMERO
            qryinfo = "SELECT * FROM dbDOC_NUM03 WHERE CVE_DOC = " & CVE_DOC
            cmdinfo.CommandText = qryinfo

            adapterinfo = New SqlDataAdapter(cmdinfo)
            adapterinfo.Fill(dsinfo, "NUMERO")

            dsplantillas = dsinfo
            End Using

        Catch ex As Exception
            MessageBox.Show("Error en la función GetAllPlantillas(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return dsplantillas
    End Function
    ''' <summary>
    ''' Same three tables as the overload above, but each is limited to rows whose tipo_sec equals
    ''' the given section. The value is passed as a parameter, and Nothing is sent as an empty
    ''' string.
    ''' </summary>
    Public Shared Function getTemplateFieldsInfo(CVE_DOC As Integer, tipo_sec As String) As DataSet
        Dim qryinfo As String
        Dim dsinfo As New DataSet
        Dim dsplantillas As DataSet = Nothing
        Try
            Using conn As New SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
            Dim cmdinfo As New SqlCommand()
            conn.Open()
            cmdinfo.Connection = conn
            cmdinfo.CommandType = CommandType.Text
            ' One parameter is added once and serves all three queries, because every query text
            ' refers to @tipo_sec.
            cmdinfo.Parameters.AddWithValue("@tipo_sec", If(tipo_sec, String.Empty))

            'Consultamos la información de los campos TEXTO
            qryinfo = "SELECT * FROM dbDOC_GRL01 WHERE CVE_DOC = " & CVE_DOC & " and tipo_sec = @tipo_sec;"
            ' A new CommandText keeps the parameter collection, so this query is still filtered by
            ' the same section.
            cmdinfo.CommandText = qryinfo

            Dim adapterinfo As New SqlDataAdapter(cmdinfo)
            adapterinfo.Fill(dsinfo, "TEXTO")

            'consultamos la información de los campos CLAVE
            qryinfo = "SELECT * FROM dbDOC_CVE02 WHERE CVE_DOC = " & CVE_DOC & " and tipo_sec = @tipo_sec;"
            cmdinfo.CommandText = qryinfo

            adapterinfo = New SqlDataAdapter(cmdinfo)
            adapterinfo.Fill(dsinfo, "CLAVE")

            'Consultamos la informacion de los campos NUMERO
            qryinfo = "SELECT * FROM dbDOC_NUM03 WHERE CVE_DOC = " & CVE_DOC & " and tipo_sec = @tipo_sec;"
            cmdinfo.CommandText = qryinfo

            adapterinfo = New SqlDataAdapter(cmdinfo)
            adapterinfo.Fill(dsinfo, "NUMERO")

            dsplantillas = dsinfo
            End Using

        Catch ex As Exception
            MessageBox.Show("Error en la función getEncTemplateFieldsInfo(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return dsplantillas
    End Function
    ''' <summary>
    ''' Lists the key and description of the top-level templates that are not deleted, in the order
    ''' the server returns them. It returns Nothing on error.
    ''' </summary>
    Public Shared Function GetAllPlantillas() As DataTable
        Dim dttemplate As New DataTable
        Dim dtplantillas As DataTable = Nothing
        Try
            Dim query As String = "SELECT CVE_DOC, DESC_DOC FROM dbCONF_DOC WHERE PLANTILLAPADRE = 0 AND ESTATUS <> 'D'"
            Using conn As New SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
            conn.Open()
            Dim cmd As New SqlCommand()
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = query
            Dim adapter As New SqlDataAdapter(cmd)
            adapter.Fill(dttemplate)
            dtplantillas = dttemplate
            End Using
        Catch ex As Exception
            MessageBox.Show("Error en la función GetAllPlantillas(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return dtplantillas
    End Function
    ''' <summary>
    ''' Same rows as GetAllPlantillas, but with the description as the first column and the rows
    ''' sorted by description.
    ''' </summary>
    Public Shared Function GetAllDescPlantillas() As DataTable
        Dim dttemplate As New DataTable
        Dim dtplantillas As DataTable = Nothing
        Try
            ' Putting DESC_DOC first and ordering by it suits callers that bind by column
            ' position.
            Dim query As String = "SELECT DESC_DOC, CVE_DOC FROM dbCONF_DOC WHERE PLANTILLAPADRE = 0 AND ESTATUS <> 'D' ORDER BY DESC_DOC"
            Using conn As New SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
            conn.Open()
            Dim cmd As New SqlCommand()
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = query
            Dim adapter As New SqlDataAdapter(cmd)
            adapter.Fill(dttemplate)
            dtplantillas = dttemplate
            End Using
        Catch ex As Exception
            MessageBox.Show("Error en la función GetAllDescPlantillas(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return dtplantillas
    End Function
    ''' <summary>
    ''' Finds the key field named fieldName in the template, follows its C_CLAVE to the dbTAB_EST
    ''' row, and returns that row's DESCRIP trimmed. tabId receives the TAB_ID of the matched row.
    ''' </summary>
    Public Shared Function getHelpConf(ByVal templateCode As Integer, ByVal fieldName As String, ByRef tabId As Integer) As String
        Dim query As String = "select * from dbDOC_CVE02 b, dbTAB_EST c where b.c_clave=c.tab_id and b.cve_doc=" & _
        templateCode & " and b.clave=@clave;"
        Dim dt As New DataTable
        Try
            ' tabId is reset before the query, so the caller sees 0 whenever nothing matches or an
            ' error occurs.
            tabId = 0
            Using conn As New SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
            conn.Open()
            Dim cmd As New SqlCommand()
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = query
            cmd.Parameters.AddWithValue("@clave", If(fieldName, String.Empty))
            Dim adapter As New SqlDataAdapter(cmd)
            adapter.Fill(dt)
            ' Only the first matching row is used. With no match the result is an empty string and
            ' tabId stays 0.
            If dt.Rows.Count > 0 Then
                Dim dr As DataRow = dt.Rows(0)
                ' Because the join condition is c_clave = tab_id, this is the same value that
                ' SaveHelpConf stores in C_CLAVE.
                tabId = dr("TAB_ID")
                Return dr("DESCRIP").ToString.Trim
            Else
                Return ""
            End If
            End Using

        Catch ex As Exception
            MessageBox.Show("Error en la función GetHelpConf(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Stores tabId in C_CLAVE of the named key field, which is what getHelpConf later joins on. It
    ''' returns False only when an exception occurs.
    ''' </summary>
    Public Shared Function SaveHelpConf(ByVal templateCode As Integer, ByVal fieldName As String, ByVal tabId As Integer) As Boolean
        Dim query As String = "update dbDOC_CVE02 set c_clave=" & tabId & " where cve_doc=" & templateCode & " and clave=@clave;"
        Dim dt As New DataTable
        Try
            Using conn As New SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
            conn.Open()
            Dim cmd As New SqlCommand()
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = query
            cmd.Parameters.AddWithValue("@clave", If(fieldName, String.Empty))
            Dim adapter As New SqlDataAdapter(cmd)
            ' Fill is used here only to execute the UPDATE command; no rows are expected back.
            adapter.Fill(dt)
            ' True does not mean that a row matched, because zero affected rows still reach this
            ' line.
            Return True
            End Using
        Catch ex As Exception
            MessageBox.Show("Error en la función SaveHelpConf(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks whether value exists in the help table described by dbTAB_EST for tabId. That row
    ''' supplies the table name in TABNOM and the column name in CAMPO1 for a second query.
    ''' </summary>
    Public Shared Function isInHelpTable(ByVal value As String, ByVal tabId As Integer) As Boolean
        Dim query As String = "select * from dbTAB_EST where tab_id=" & tabId & ";"
        Dim dt As New DataTable
        Dim dtTab As New DataTable
        Try

            Using conn As New SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
            conn.Open()
            Dim cmd As New SqlCommand()
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = query
            Dim adapter As New SqlDataAdapter(cmd)
            adapter.Fill(dt)
            ' When no dbTAB_EST row exists for tabId, control leaves the If without a Return and
            ' the function gives its Boolean default, False.
            If dt.Rows.Count > 0 Then
                Dim dr As DataRow = dt.Rows(0)
                Dim tabName As String = dr("TABNOM").ToString.Trim
                Dim fldName As String = dr("CAMPO1").ToString.Trim
                ' A help definition without a table name or a column name cannot be queried, so it
                ' counts as not found.
                If tabName.Length = 0 Or fldName.Length = 0 Then Return False

                ' The table and column names come from the dbTAB_EST row, while the value being
                ' searched is bound as a parameter.
                query = "select * from " & tabName & " where " & fldName & "=@value;"
                cmd = New SqlCommand()
                ' The second command reuses the connection that is still open inside the Using
                ' block.
                cmd.Connection = conn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = query
                cmd.Parameters.AddWithValue("@value", If(value, String.Empty))
                adapter = New SqlDataAdapter(cmd)
                adapter.Fill(dtTab)

                If dtTab.Rows.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            End If
            End Using
        Catch ex As Exception
            MessageBox.Show("Error en la función isInHelpTable(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Lists the key and description of every row whose parent is TemplateID, with no filter on
    ''' ESTATUS. It returns Nothing on error.
    ''' </summary>
    Public Shared Function getAllVistasfromTemplate(TemplateID As Integer) As DataTable
        Dim dtVistas As New DataTable
        Dim dtPlantillas As DataTable = Nothing
        Dim conn As SqlConnection = Nothing
        Dim cmd As SqlCommand
        Dim adapter As SqlDataAdapter
        Dim query As String = ""
        Try
            ' Example: for TemplateID 12, every row with PLANTILLAPADRE 12 is returned, including
            ' rows whose status is "D".
            query = "SELECT CVE_DOC, DESC_DOC FROM dbCONF_DOC WHERE PLANTILLAPADRE = " & TemplateID
            conn = New SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
            conn.Open()
            cmd = New SqlCommand()
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = query
            adapter = New SqlDataAdapter(cmd)
            adapter.Fill(dtVistas)
            dtPlantillas = dtVistas
        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_PLANTILLA.getAllVistasfromTemplate(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The connection is disposed in Finally, so it is released on both success and
            ' failure.
            If conn IsNot Nothing Then conn.Dispose()
        End Try
        Return dtPlantillas
    End Function
    ''' <summary>
    ''' Builds the nine fixed header fields: folio, creation and change dates, the first and last
    ''' user, the block key, the parent block, the parent folio and the header counter. Nombre holds
    ''' each one's column name and TipoCampo its type.
    ''' </summary>
    Public Shared Function getEncFixedFields() As CLS_ControlBase()
        ' An upper bound of 8 gives nine elements, indexed 0 to 8, which matches the nine cases
        ' below.
        Dim lst As CLS_ControlBase() = New CLS_ControlBase(8) {}
        Dim retorno As CLS_ControlBase() = Nothing
        Try
            ' Each element is created before its properties are set by index. ID is not assigned,
            ' so it keeps the default of CLS_ControlBase.
            For i As Integer = 0 To lst.Length - 1
                lst(i) = New CLS_ControlBase()
                With lst(i)
                    Select Case i
                        Case 0
                            .Descripcion = "Folio"
                            .Nombre = "NUM_DOC"
                            .TipoCampo = "NUMERO"
                        Case 1
                            .Descripcion = "FechaAlta"
                            .Nombre = "FHA_ALTA"
                            .TipoCampo = "FECHA"
                        Case 2
                            .Descripcion = "FechaCambio"
                            .Nombre = "FHA_CAMBIO"
                            .TipoCampo = "FECHA"
                        Case 3
                            .Descripcion = "IniUsuario"
                            .Nombre = "USUARIO"
                            .TipoCampo = "TEXTO"
                        Case 4
                            .Descripcion = "UltimoUsuario"
                            .Nombre = "ULTIMOUSR"
                            .TipoCampo = "TEXTO"
                        Case 5
                            .Descripcion = "ClaveBook"
                            .Nombre = "CVE_BLOQ"
                            .TipoCampo = "NUMERO"
                        Case 6
                            .Descripcion = "BookPadre"
                            .Nombre = "BLQPADRE"
                            .TipoCampo = "NUMERO"
                        Case 7
                            .Descripcion = "FolioPadre"
                            .Nombre = "NUMDOCPADRE"
                            .TipoCampo = "NUMERO"
                        Case 8
                            .Descripcion = "ContadorEnc"
                            .Nombre = "CONT_ENC"
                            .TipoCampo = "NUMERO"

                    End Select
                End With
            Next
            retorno = lst
        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_PLANTILLA.getFixedFields(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return retorno
    End Function
    ''' <summary>
    ''' Builds the control list for a template's section "E" fields. It optionally starts with the
    ''' fixed header fields, then appends the TEXTO, CLAVE and NUMERO rows in that order. It returns
    ''' Nothing on any error, including a failed field query.
    ''' </summary>
    Public Shared Function getControlCollection(template_id As Integer, withFixedFields As Boolean) As CLS_ControlBase()
        ' An upper bound of -1 creates an empty array, so when withFixedFields is False the first
        ' field added sits at index 0.
        Dim lst As CLS_ControlBase() = New CLS_ControlBase(-1) {}
        Dim DS As DataSet
        Dim iCont As Integer = 0
        Dim _dtCampos As DataTable = Nothing
        Dim retorno As CLS_ControlBase() = Nothing
        Try
            _dtCampos = New DataTable
            _dtCampos.Columns.Add("ID", GetType(Integer))
            _dtCampos.Columns.Add("descripcion", GetType(String))
            _dtCampos.Columns.Add("obligatorio", GetType(Boolean))
            _dtCampos.Columns.Add("configuracion", GetType(Integer))
            _dtCampos.Columns.Add("campobase", GetType(Integer))
            _dtCampos.Columns.Add("campopadre", GetType(String))
            _dtCampos.Columns.Add("campofiltro", GetType(String))
            _dtCampos.Columns.Add("tabla_bng", GetType(Integer))
            _dtCampos.Columns.Add("campo_bng", GetType(String))
            _dtCampos.Columns.Add("iscampollave_bng", GetType(Boolean))
            _dtCampos.Columns.Add("idplantilla", GetType(Integer))
            _dtCampos.Columns.Add("tipocampo", GetType(String))
            _dtCampos.Columns.Add("oculto", GetType(Boolean))
            _dtCampos.Columns.Add("password", GetType(Boolean))
            _dtCampos.Columns.Add("tablapassword", GetType(Integer))
            _dtCampos.Columns.Add("longitud", GetType(Integer))
            _dtCampos.Columns.Add("validacion", GetType(String))
            _dtCampos.Columns.Add("id_datos", GetType(Integer))
            _dtCampos.Columns.Add("nombre_columna", GetType(String))
            _dtCampos.Columns.Add("webservice", GetType(String))
            _dtCampos.Columns.Add("duplicado", GetType(Boolean))
            _dtCampos.Columns.Add("multiple", GetType(Boolean))
            _dtCampos.Columns.Add("formula", GetType(String))
            _dtCampos.Columns.Add("letra", GetType(String))
            _dtCampos.Columns.Add("ordencalculo", GetType(Integer))
            _dtCampos.Columns.Add("sololectura", GetType(Boolean))
            _dtCampos.Columns.Add("relacional", GetType(Boolean))

            _dtCampos.Columns.Add("nombre", GetType(String))
            _dtCampos.Columns.Add("documentacion", GetType(String))
            _dtCampos.Columns.Add("validacionespecial", GetType(String))
            _dtCampos.Columns.Add("funcionespecial", GetType(String))
            _dtCampos.Columns.Add("funcionautomatica", GetType(Boolean))
            _dtCampos.Columns.Add("linkavista", GetType(Integer))
            _dtCampos.Columns.Add("defvalue", GetType(String))
            _dtCampos.Columns.Add("hourtype", GetType(Boolean))
            _dtCampos.Columns.Add("pageindex", GetType(Integer))
            ' Only fields in section "E" are read. If this returns Nothing, the For Each below
            ' raises, the Catch shows a message, and Nothing is returned.
            DS = getTemplateFieldsInfo(template_id, "E")
            'Si obtuve datos, empiezo a generar la colección de controles

            If withFixedFields Then
                ' The fixed array replaces the empty one, so the database fields are appended
                ' after its nine entries.
                lst = getEncFixedFields()
            End If

            ' Tables are visited in the order they were filled: TEXTO, then CLAVE, then NUMERO.
            ' That order decides where each group appears in the array.
            For Each _dt As DataTable In DS.Tables
                ' The name is trimmed and uppercased before matching, so only these three table
                ' names produce controls.
                Select Case _dt.TableName.Trim.ToUpper
                    Case "TEXTO"
                        'Consultamos las propiedades de los campos TEXTO
                        For Each row1 As DataRow In DS.Tables(_dt.TableName).Rows

                            ' Setting the upper bound to the current length adds one slot.
                            ' Example: with the nine fixed fields, ReDim lst(9) gives ten
                            ' elements, and the new control goes at index 9.
                            ReDim Preserve lst(lst.Length)
                            lst(lst.Length - 1) = New CLS_ControlBase
                            With lst(lst.Length - 1)
                                ' iCont counts only database fields and starts at 0, so fixed
                                ' fields never shift these IDs.
                                .ID = iCont
                                ' A TEXTO row becomes a date field when F_OBS is 1, and a plain
                                ' text field when F_OBS is null or any other value.
                                .TipoCampo = IIf(Not IsDBNull(row1("F_OBS")) AndAlso row1("F_OBS") = 1, "FECHA", "TEXTO")
                                .Descripcion = row1("DATO_GEN").ToString.Trim
                                .Obligatorio = row1("O_DATO").ToString.Trim
                                .Configuracion = IIf(Not IsDBNull(row1("C_DATO")), row1("C_DATO"), 0)
                                .Campo_Padre = row1("CMP_PADRE").ToString.Trim
                                .Campo_Filtro = row1("CMP_FILTRO").ToString.Trim
                                .Tabla_BNG = IIf(Not IsDBNull(row1("TAB_BNG")), row1("TAB_BNG"), 0)
                                .Nombre_Campo_BNG = row1("CMP_BINDING").ToString.Trim
                                .Es_Campo_Llave_BNG = row1("LLAVE").ToString.Trim
                                .ID_Plantilla = IIf(Not IsDBNull(row1("PLANTILLA")), row1("PLANTILLA"), 0)
                                .Oculto = row1("OCULTO").ToString.Trim
                                .SoloLectura = row1("SOLOLECTURA").ToString.Trim
                                ' Defaults for null columns: a length of 50 and a width of 112.
                                .Longitud = IIf(Not IsDBNull(row1("LONGITUD")), row1("LONGITUD"), 50)
                                .Width = IIf(Not IsDBNull(row1("WIDTH")), row1("WIDTH"), 112)
                                ' A null IDX_TAB gives the field a tab index of four times its
                                ' position. Example: the third database field, with iCont 2, gets
                                ' 8.
                                .TabIndex = IIf(Not IsDBNull(row1("IDX_TAB")), row1("IDX_TAB"), (iCont * 4))
                                .ID_Datos = IIf(Not IsDBNull(row1("ID_DATO01")), row1("ID_DATO01"), 0)
                                .Duplicado = row1("UNICO").ToString.Trim
                                .Multiple = row1("MULTIPLE").ToString.Trim
                                .esCampoBase = row1("CMPBASE").ToString.Trim
                                .Relacional = row1("REL_DEF").ToString.Trim

                                .Nombre = row1("NOMBRE").ToString.Trim
                                .Documentacion = row1("DOCUMENTACION").ToString.Trim
                                .ValidacionEspecial = row1("VALIDACIONESP").ToString.Trim
                                .FuncionEspecial = row1("FUNCIONESP").ToString.Trim
                                .FuncionAutomatica = row1("FUNCIONAUTOMATICA").ToString.Trim
                                .DefValue = row1("DEFVALUE").ToString.Trim
                                .HourType = IIf(Not IsDBNull(row1("HOURTYPE")), row1("HOURTYPE"), 0)


                                iCont += 1 'incrementamos la posición de los campos
                            End With
                        Next



                    ' Key fields are mapped from dbDOC_CVE02 columns. Only this group reads
                    ' PASSWORD, TABPASSWORD and WEBSERVICE.
                    Case "CLAVE"
                        'Consultamos las propiedades de los campos CLAVE

                        For Each row1 As DataRow In DS.Tables(_dt.TableName).Rows
                            ReDim Preserve lst(lst.Length)
                            lst(lst.Length - 1) = New CLS_ControlBase
                            With lst(lst.Length - 1)
                                .ID = iCont
                                .TipoCampo = "CLAVE"
                                .Descripcion = row1("CLAVE").ToString.Trim
                                .Obligatorio = row1("O_CLAVE").ToString.Trim
                                .Configuracion = IIf(Not IsDBNull(row1("C_CLAVE")), row1("C_CLAVE"), 0)
                                .Campo_Padre = row1("CMP_PADRE").ToString.Trim
                                .Campo_Filtro = row1("CMP_FILTRO").ToString.Trim
                                .Tabla_BNG = IIf(Not IsDBNull(row1("TAB_BNG")), row1("TAB_BNG"), 0)
                                .Nombre_Campo_BNG = row1("CMP_BINDING").ToString.Trim
                                .Es_Campo_Llave_BNG = row1("LLAVE").ToString.Trim
                                .ID_Plantilla = IIf(Not IsDBNull(row1("PLANTILLA")), row1("PLANTILLA"), 0)
                                .Oculto = row1("OCULTO").ToString.Trim
                                .SoloLectura = row1("SOLOLECTURA").ToString.Trim
                                ' Key fields always get a length of 12, whatever the row holds.
                                .Longitud = 12
                                ' Same default tab index as TEXTO, four times the field's
                                ' position.
                                .TabIndex = IIf(Not IsDBNull(row1("IDX_TAB")), row1("IDX_TAB"), iCont * 4)
                                .Password = row1("PASSWORD").ToString.Trim
                                .TablaPassword = IIf(Not IsDBNull(row1("TABPASSWORD")), row1("TABPASSWORD"), 0)
                                .ID_Datos = IIf(Not IsDBNull(row1("ID_CVE02")), row1("ID_CVE02"), 0)
                                .WebService = row1("WEBSERVICE").ToString.Trim
                                .Duplicado = row1("UNICO").ToString.Trim
                                .esCampoBase = row1("CMPBASE").ToString.Trim
                                .Relacional = row1("REL_DEF").ToString.Trim

                                .Nombre = row1("NOMBRE").ToString.Trim
                                .Documentacion = row1("DOCUMENTACION").ToString.Trim
                                .ValidacionEspecial = row1("VALIDACIONESP").ToString.Trim
                                .FuncionEspecial = row1("FUNCIONESP").ToString.Trim
                                .FuncionAutomatica = row1("FUNCIONAUTOMATICA").ToString.Trim

                                iCont += 1
                            End With
                        Next

                    ' Numeric fields are the only group that reads the formula, the calculation
                    ' order, the letter, the validation and the view link.
                    Case "NUMERO"
                        'Consultamos las propiedades de los campos
                        For Each row1 As DataRow In DS.Tables(_dt.TableName).Rows

                            ReDim Preserve lst(lst.Length)
                            lst(lst.Length - 1) = New CLS_ControlBase
                            With lst(lst.Length - 1)
                                .ID = iCont
                                .TipoCampo = "NUMERO"
                                .Descripcion = row1("DATO_NUM").ToString.Trim
                                .Obligatorio = row1("O_NUM").ToString.Trim
                                .Configuracion = IIf(Not IsDBNull(row1("C_NUM")), row1("C_NUM"), 0)
                                .Campo_Padre = row1("CMP_PADRE").ToString.Trim
                                .Campo_Filtro = row1("CMP_FILTRO").ToString.Trim
                                .Tabla_BNG = IIf(Not IsDBNull(row1("TAB_BNG")), row1("TAB_BNG"), 0)
                                .Nombre_Campo_BNG = row1("CMP_BINDING").ToString.Trim
                                .Es_Campo_Llave_BNG = row1("LLAVE").ToString.Trim
                                .ID_Plantilla = IIf(Not IsDBNull(row1("PLANTILLA")), row1("PLANTILLA"), 0)
                                .Oculto = row1("OCULTO").ToString.Trim
                                .SoloLectura = row1("SOLOLECTURA").ToString.Trim
                                ' Unlike the other two groups, a null tab index here becomes 0
                                ' instead of a value derived from the field's position.
                                .TabIndex = IIf(Not IsDBNull(row1("IDX_TAB")), row1("IDX_TAB"), 0)
                                .Validacion = row1("VALIDA").ToString.Trim
                                .ID_Datos = IIf(Not IsDBNull(row1("ID_NUM")), row1("ID_NUM"), 0)
                                .Formula = row1("FORMULA").ToString.Trim
                                .OrdenCalculo = IIf(Not IsDBNull(row1("ORDENCALCULO")), row1("ORDENCALCULO"), 0)
                                .Letra = row1("LETRA").ToString.Trim
                                .esCampoBase = row1("CMPBASE").ToString.Trim
                                .Relacional = row1("REL_DEF").ToString.Trim

                                .Nombre = row1("NOMBRE").ToString.Trim
                                .Documentacion = row1("DOCUMENTACION").ToString.Trim
                                .ValidacionEspecial = row1("VALIDACIONESP").ToString.Trim
                                .FuncionEspecial = row1("FUNCIONESP").ToString.Trim
                                .FuncionAutomatica = row1("FUNCIONAUTOMATICA").ToString.Trim
                                .LinkaVista = IIf(Not IsDBNull(row1("LINKVISTA")), row1("LINKVISTA"), 0)

                                .DefValue = row1("DEFVALUE").ToString.Trim

                                iCont += 1 'incrementamos la posición de los campos
                            End With
                        Next


                End Select
            Next
            ' The result is assigned only after every table has been mapped, so a failure part way
            ' through returns Nothing and not a partial list.
            retorno = lst
        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_PLANTILLA.getControlCollection(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Callers must handle Nothing in addition to an array.
        Return retorno
    End Function
    ''' <summary>
    ''' Returns True only when an active, top-level template already has exactly this description.
    ''' It returns False when none exists or when the query fails.
    ''' </summary>
    Public Shared Function chkIfTemplateExists(TemplateName As String) As Boolean
        Try
            ' Quotes in the name are doubled. The server answers 1 or 0 from IF EXISTS, so the
            ' scalar is never empty.
            Dim sqlCmd As String = "if exists(select desc_doc from dbconf_doc where desc_doc = '" & Replace(TemplateName, "'", "''") & "' and estatus = 'A' and plantillapadre = 0) select 1; else select 0;"
            ' The scalar is converted implicitly to Integer before the comparison below.
            Dim blnExists As Integer = SqlHelper.ExecuteScalar(sqlCmd, [GLOBAL].CONFIG.CONN_STRING_BOOK)
            If blnExists = 1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_PLANTILLA.chkIfTemplateExists(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function
End Class
End Namespace
