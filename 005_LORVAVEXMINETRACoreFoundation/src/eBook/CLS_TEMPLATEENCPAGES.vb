' Represents one page of a template as a row in a header table whose name is looked up at run
' time: dbMaestra joined to dbconf_bloq, matched on the block description in bookName_. An
' instance is filled either by the pageid constructor, which reads its row through getPageEnc, or
' by setting its properties. save then sends it to insert when the id is zero and to update
' otherwise, and both check the data with validatePage first. insert takes the block's current
' folio (fol_act) as the new num_doc and raises the counter in the same transaction. Deletion is
' logical: deletelogic negates num_doc, and the listing queries keep only num_doc > 0. Failures
' are shown in message boxes instead of being thrown, so callers get default return values such as
' 0 or Nothing.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook

    Public Class CLS_TEMPLATEENCPAGES

        ''' <summary>
        ''' Block description searched for in dbconf_bloq.des_bloq, used to find the header and
        ''' detail table names, the folio counter and the book structure. insert, update and
        ''' deletelogic repeat the same text as a literal in their table-name query, so renaming the
        ''' block means changing both places.
        ''' </summary>
        Public Const bookName_ As String = "TemplatePages_Sist"

        ''' <summary>
        ''' Holds num_doc of the header row. Zero means the page has not been stored yet, which is
        ''' how save chooses between insert and update.
        ''' </summary>
        Private _pageId As Integer
        ''' <summary>
        ''' Matches dbconf_doc.cve_doc in the listing joins. validatePage rejects zero or negative
        ''' values, so it must be set before save.
        ''' </summary>
        Private _templateId As Integer

        ''' <summary>
        ''' Name and description start as empty strings so the Trim in validatePage and the Mid
        ''' truncation in insert and update have a value to work on when a caller never sets them.
        ''' </summary>
        Private _pageName As String = ""
        Private _pageDescription As String = ""
        Private _pageorder As Integer = 0

#Region "Constructores"

        ''' <summary>
        ''' Used for a new page: _pageId stays 0, so a later save inserts a row.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Loads an existing page by its num_doc. If no row is found, getPageConfig shows a message
        ''' and every field except _pageId keeps its default, so a later save would run an update
        ''' against that id.
        ''' </summary>
        Public Sub New(ByVal pageid As Integer)
            _pageId = pageid
            getPageConfig()
        End Sub

#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Hidden and read-only in the property grid, but the setter is public. getPageCollection
        ''' uses it to copy num_doc from each row.
        ''' </summary>
        <Description("Indicates the control's id assigned in database."),
        Category("Datos"),
        Browsable(False),
        [ReadOnly](True),
        Bindable(False),
        DesignOnly(False)>
        Public Property PAGEID() As Integer
            Get
                Return _pageId
            End Get
            Set(ByVal value As Integer)
                _pageId = value
            End Set
        End Property

        ''' <summary>
        ''' Hidden in the property grid. insert stores it in the templateid column, and the listing
        ''' queries join that column to dbconf_doc.cve_doc.
        ''' </summary>
        <Description("Indicates the number id of the template assigned."),
        Category("Datos"),
        Browsable(False),
        [ReadOnly](True),
        Bindable(False),
        DesignOnly(False)>
        Public Property TEMPLATEID() As Integer
            Get
                Return _templateId
            End Get
            Set(ByVal value As Integer)
                _templateId = value
            End Set
        End Property

        ''' <summary>
        ''' insert and update store only the first 50 characters. The in-memory value is left
        ''' untouched, so it can differ from what is saved.
        ''' </summary>
        <Description("Indica el nombre de la pestaña de encabezado."),
        Category("Datos"),
        Browsable(True),
        [ReadOnly](False),
        Bindable(False),
        DefaultValue("Nombre"),
        DesignOnly(False)>
        Public Property PAGENAME() As String
            Get
                Return _pageName
            End Get
            Set(ByVal value As String)
                _pageName = value
            End Set
        End Property

        ''' <summary>
        ''' Only the first 500 characters reach the database on insert and update.
        ''' </summary>
        <Description("Indica la descripción larga de la página de encabezado."),
        Category("Datos"),
        Browsable(True),
        [ReadOnly](False),
        Bindable(False),
        DefaultValue("Descripción"),
        DesignOnly(False)>
        Public Property PAGEDESCRIPTION() As String
            Get
                Return _pageDescription
            End Get
            Set(ByVal value As String)
                _pageDescription = value
            End Set
        End Property

        ''' <summary>
        ''' Read-only in the property grid. The listing queries sort by this column, so it controls
        ''' the order in which pages come back.
        ''' </summary>
        <Description("Indica el orden asignado a la página."),
        Category("Datos"),
        Browsable(True),
        [ReadOnly](True),
        Bindable(False),
        DefaultValue(0),
        DesignOnly(False)>
        Public Property PAGEORDER() As Integer
            Get
                Return _pageorder
            End Get
            Set(ByVal value As Integer)
                _pageorder = value
            End Set
        End Property

#End Region

#Region "Funciones"

        ''' <summary>
        ''' Sends the page to insert when _pageId is 0 and to update otherwise, so negative
        ''' (logically deleted) ids also go to update. The meaning of the result differs by path:
        ''' insert returns the new num_doc, while update returns the number of rows changed. The
        ''' returned folio is not written back into PAGEID, so calling save twice on a new instance
        ''' inserts two rows unless the caller sets PAGEID in between. An exception gives 0.
        ''' </summary>
        Public Function save() As Integer
            Try

                If _pageId = 0 Then
                    Return insert()
                Else
                    Return update()
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEENCPAGES.save(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ''' <summary>
        ''' Creates the header row and returns its num_doc. It checks the connection configuration
        ''' and validatePage, resolves the table names, and then runs one batch in a transaction. On
        ''' any failed check it shows a message and returns 0.
        ''' </summary>
        Public Function insert() As Integer
            Dim sSQL As String
            Dim dtItem As DataTable
            Dim encTable As String = ""
            Dim detTable As String = ""
            Dim loginname As String = ""
            Try

                If Not IsNothing([GLOBAL].CONFIG) AndAlso Not [GLOBAL].CONFIG.SystemConnectionString.Trim = String.Empty Then

                    If validatePage() Then

                        ' Reads the header (tab_enc) and detail (tab_det) table names registered
                        ' for this block. Only the first row returned is used.
                        sSQL = "select m.tab_enc, m.tab_det from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = 'TemplatePages_Sist' and interno = 1 and estatus = 'A';"
                        dtItem = DataAccess.SqlHelper.ExecuteDatatable(sSQL, [GLOBAL].CONFIG.SystemConnectionString)

                        If Not IsNothing(dtItem) AndAlso dtItem.Rows.Count > 0 Then

                            encTable = dtItem.Rows(0).Item("tab_enc").ToString.Trim
                            detTable = dtItem.Rows(0).Item("tab_det").ToString.Trim

                            ' With no current user, or a blank login, the usuario column receives
                            ' an empty string.
                            If Not IsNothing([GLOBAL].gUsuario) AndAlso Not [GLOBAL].gUsuario.Login.Trim = String.Empty Then
                                loginname = [GLOBAL].gUsuario.Login
                            End If

                            ' Both table names must be present even though this method writes only
                            ' to the header table.
                            If Not encTable.Trim = String.Empty AndAlso Not detTable.Trim = String.Empty Then
                                ' UPDLOCK with HOLDLOCK keeps the dbconf_bloq row locked until the
                                ' transaction commits. Two concurrent inserts therefore cannot
                                ' read the same fol_act. Example: with fol_act = 12, the new row
                                ' gets num_doc 12, the counter becomes 13, and 12 is returned.
                                sSQL = "declare @num_doc numeric(18,0) ;" & vbNewLine &
                                        "declare @cve_enc numeric(18,0) ;" & vbNewLine &
                                        "declare @cve_bloq numeric(18,0) ;" & vbNewLine &
                                        "select @cve_bloq = cve_bloq, @num_doc = fol_act from dbconf_bloq with (updlock, holdlock) where des_bloq = '" & bookName_ & "' and estatus = 'A' and interno = 1; " & vbNewLine
                                sSQL &= "insert into " & encTable & "(cve_bloq, num_doc, fha_alta, usuario, templateid, pagename, pagedescription, pageorder) values (@cve_bloq, @num_doc, getdate(), @usuario, @templateid, @pagename, @pagedescription, @pageorder); " & vbNewLine
                                sSQL &= "select @cve_enc = @@identity ;" & vbNewLine
                                ' Raising the counter inside the same transaction as the insert
                                ' means a failed insert does not use up a folio number.
                                sSQL &= "update dbconf_bloq set fol_act = fol_act + 1 where cve_bloq = @cve_bloq ;" & vbNewLine
                                ' This final single-value select is what ExecuteScalar hands back,
                                ' so the method returns the folio given to the new row.
                                sSQL &= "select @num_doc ; " & vbNewLine
                                ' Wraps the whole batch so that the counter read, the insert and
                                ' the counter increment commit or fail together.
                                sSQL = "begin tran " & vbNewLine & sSQL & " commit tran"

                                Using cn As New SqlConnection([GLOBAL].CONFIG.SystemConnectionString)
                                    Using cmd As New SqlCommand(sSQL, cn)
                                        ' User-entered text goes in as parameters. The table name
                                        ' cannot be a parameter, so it is concatenated into the
                                        ' SQL text instead.
                                        cmd.Parameters.AddWithValue("@usuario", If(loginname, ""))
                                        cmd.Parameters.AddWithValue("@templateid", _templateId)
                                        ' Mid(…, 1, 50) keeps the first 50 characters. If(…, "")
                                        ' replaces a Nothing result with an empty string.
                                        cmd.Parameters.AddWithValue("@pagename", If(Mid(_pageName, 1, 50), ""))
                                        cmd.Parameters.AddWithValue("@pagedescription", If(Mid(_pageDescription, 1, 500), ""))
                                        cmd.Parameters.AddWithValue("@pageorder", _pageorder)
                                        cn.Open()
                                        ' ExecuteScalar returns an Object. It is converted to
                                        ' Integer implicitly on return, which relies on the
                                        ' numeric folio fitting in an Integer.
                                        Return cmd.ExecuteScalar()
                                    End Using
                                End Using

                            Else
                                MessageBox.Show("No encontré la información de encabezado y detalle.")
                            End If

                        Else
                            MessageBox.Show("No encontré la información de encabezado y detalle.")
                        End If

                    End If

                Else
                    MessageBox.Show("No recibí los parametros de conexión (LORVAVEX.PROCNASA.CONFIG).")
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEENCPAGES.insert(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ''' <summary>
        ''' Rewrites name, description and order of the existing header row whose num_doc matches
        ''' _pageId. It returns the number of rows changed: 1 when the row exists and 0 when it does
        ''' not. It runs the same configuration, validation and table-name checks as insert.
        ''' </summary>
        Public Function update() As Integer
            Dim sSQL As String
            Dim dtItem As DataTable
            Dim encTable As String = ""
            Dim detTable As String = ""
            Dim loginname As String = ""

            Try

                If Not IsNothing([GLOBAL].CONFIG) AndAlso Not [GLOBAL].CONFIG.SystemConnectionString.Trim = String.Empty Then

                    If validatePage() Then

                        sSQL = "select m.tab_enc, m.tab_det from dbMaestra m " &
                                "inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq " &
                                "where b.des_bloq = 'TemplatePages_Sist' and interno = 1 and estatus = 'A';"
                        dtItem = DataAccess.SqlHelper.ExecuteDatatable(sSQL, [GLOBAL].CONFIG.SystemConnectionString)

                        If Not IsNothing(dtItem) AndAlso dtItem.Rows.Count > 0 Then

                            encTable = dtItem.Rows(0).Item("tab_enc").ToString.Trim
                            detTable = dtItem.Rows(0).Item("tab_det").ToString.Trim

                            ' An empty login is written into ultimousr when there is no current
                            ' user.
                            If Not IsNothing([GLOBAL].gUsuario) AndAlso Not [GLOBAL].gUsuario.Login.Trim = String.Empty Then loginname = [GLOBAL].gUsuario.Login

                            If Not encTable.Trim = String.Empty AndAlso Not detTable.Trim = String.Empty Then

                                sSQL = "declare @cve_enc numeric(18,0) ;" & vbNewLine &
                                        "declare @cve_bloq numeric(18,0) ;" & vbNewLine &
                                        "declare @actualizado int ; " & vbNewLine &
                                        "select @cve_bloq = cve_bloq, @cve_enc = cve_enc from " & encTable & " where num_doc = " & _pageId & " ; " & vbNewLine
                                ' The WHERE clause uses Math.Abs(_pageId), and num_doc is set back
                                ' to _pageId. For a positive id both values are the same. For
                                ' _pageId = -5, the row with num_doc 5 is matched and its num_doc
                                ' becomes -5. pageorder and the id are concatenated into the SQL
                                ' text; name, description and user go in as parameters.
                                sSQL &= "update " & encTable & " set fha_cambio = getdate(), ultimousr = @usuario,  num_doc = " & _pageId & ",  pagename = @pagename,  pagedescription = @pagedescription,  pageorder = " & _pageorder & " where num_doc = " & Math.Abs(_pageId) & "; " & vbNewLine &
                                " select @actualizado = @@rowcount ;" & vbNewLine
                                ' Returning @@rowcount through ExecuteScalar lets the caller tell
                                ' whether the row was found.
                                sSQL &= "select @actualizado ; " & vbNewLine
                                sSQL = "begin tran " & vbNewLine & sSQL & " commit tran"

                                Using cn As New SqlConnection([GLOBAL].CONFIG.SystemConnectionString)
                                    Using cmd As New SqlCommand(sSQL, cn)
                                        cmd.Parameters.AddWithValue("@usuario", If(loginname, ""))
                                        cmd.Parameters.AddWithValue("@pagename", If(Mid(_pageName, 1, 50), ""))
                                        cmd.Parameters.AddWithValue("@pagedescription", If(Mid(_pageDescription, 1, 500), ""))
                                        cn.Open()
                                        Return cmd.ExecuteScalar()
                                    End Using
                                End Using

                            Else
                                MessageBox.Show("No encontré la información de encabezado y detalle.")
                            End If

                        Else
                            MessageBox.Show("No encontré la información de encabezado y detalle.")
                        End If

                    End If

                Else
                    MessageBox.Show("No recibí los parametros de conexión (LORVAVEX.PROCNASA.CONFIG).")
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEENCPAGES.update(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ''' <summary>
        ''' Fills the fields from the header row found by getPageEnc for _pageId. Only the first row
        ''' is used.
        ''' </summary>
        Private Sub getPageConfig()
            Dim dtItem As DataTable
            Try

                dtItem = getPageEnc(_pageId)

                If Not IsNothing(dtItem) AndAlso dtItem.Rows.Count > 0 Then

                    ' DBNull values leave templateid and pageorder at their current values. The
                    ' text columns go through ToString, which turns DBNull into an empty string.
                    If Not IsDBNull(dtItem.Rows(0).Item("templateid")) Then
                        _templateId = dtItem.Rows(0).Item("templateid")
                    End If

                    _pageName = dtItem.Rows(0).Item("pagename").ToString.Trim
                    _pageDescription = dtItem.Rows(0).Item("pagedescription").ToString.Trim

                    If Not IsDBNull(dtItem.Rows(0).Item("pageorder")) Then
                        _pageorder = dtItem.Rows(0).Item("pageorder")
                    End If

                Else
                    ' When no row matches, the fields keep their defaults and no exception reaches
                    ' the constructor.
                    MessageBox.Show("No encontré la información de la página seleccionada seleccionado.")
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEENCPAGES.getPageConfig(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Required before insert or update. The template id must be positive and the name must not
        ''' be blank after trimming. Each failure shows a message and returns False. The catch path
        ''' also ends with the Boolean default, False.
        ''' </summary>
        Private Function validatePage() As Boolean
            Try

                If Not _templateId > 0 Then
                    MessageBox.Show("No recibí la información de la plantilla.")
                    Return False
                End If

                If _pageName.Trim = String.Empty Then
                    MessageBox.Show("No recibí el nombre de la nueva página.")
                    Return False
                End If

                Return True

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEENCPAGES.validatePage(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ''' <summary>
        ''' Passes the book structure check for bookName_ to CLS_INTERNALBOOKSTRUCT, but only when a
        ''' connection string is configured.
        ''' </summary>
        Public Sub checkBookStruct()
            Dim bookStruct As New CLS_INTERNALBOOKSTRUCT
            Try

                If Not IsNothing([GLOBAL].CONFIG) AndAlso Not [GLOBAL].CONFIG.SystemConnectionString = String.Empty Then
                    CLS_INTERNALBOOKSTRUCT.checkBookStruct(bookName_)
                Else
                    MessageBox.Show("No recibí el objeto que contiene los parámetros de conexión (LORVAVEX.PROCNASA.CONFIG)", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEENCPAGES.checkBookStruct(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Returns cve_bloq of this block from dbconf_bloq. It returns 0 when the configuration is
        ''' missing or an exception occurs.
        ''' </summary>
        Public Shared Function getInternalBookId() As Integer
            Dim sql As String
            Dim result As Integer = 0
            Try
                If Not IsNothing([GLOBAL].CONFIG) AndAlso Not [GLOBAL].CONFIG.SystemConnectionString.Trim = String.Empty Then
                    sql = "select cve_bloq from dbconf_bloq where des_bloq = '" & bookName_ & "' and interno = 1 and estatus = 'A';"
                    result = SqlHelper.ExecuteScalar(sql, [GLOBAL].CONFIG.SystemConnectionString)
                    Return result
                Else
                    MessageBox.Show("No recibí el objeto que contiene los parámetros de conexión (LORVAVEX.PROCNASA.CONFIG)", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEENCPAGES.getInternalBookId(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ''' <summary>
        ''' Returns the header table name for this block. It returns an empty string when no row
        ''' matches, when the configuration is missing, or after an error, so callers test for an
        ''' empty string.
        ''' </summary>
        Public Shared Function getEncTableName() As String
            Dim sSQL As String
            Dim dtItem As DataTable
            Dim Result As String = ""
            Try

                If Not IsNothing([GLOBAL].CONFIG) AndAlso Not [GLOBAL].CONFIG.SystemConnectionString.Trim = String.Empty Then

                    sSQL = "select m.tab_enc from dbMaestra m " &
                            "inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq " &
                            "where b.des_bloq = '" & bookName_ & "' and interno = 1 and estatus = 'A';"
                    dtItem = DataAccess.SqlHelper.ExecuteDatatable(sSQL, [GLOBAL].CONFIG.SystemConnectionString)
                    If Not IsNothing(dtItem) AndAlso dtItem.Rows.Count > 0 Then
                        Result = dtItem.Rows(0).Item("tab_enc").ToString.Trim
                    Else
                        Result = ""
                    End If

                Else
                    MessageBox.Show("No recibí el objeto que contiene los parámetros de conexión (LORVAVEX.PROCNASA.CONFIG)", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEENCPAGES.getEncTableName(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Returns the detail table name. Result starts as Nothing, so a missing configuration or
        ''' an error returns Nothing, while a successful query with no row returns an empty string.
        ''' </summary>
        Public Shared Function getDetTableName() As String
            Dim sSQL As String
            Dim dtItem As DataTable
            Dim Result As String = Nothing
            Try

                If Not IsNothing([GLOBAL].CONFIG) AndAlso Not [GLOBAL].CONFIG.SystemConnectionString.Trim = String.Empty Then

                    sSQL = "select m.tab_det from dbMaestra m " &
                            "inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq " &
                            "where b.des_bloq = '" & bookName_ & "' and interno = 1 and estatus = 'A';"
                    dtItem = DataAccess.SqlHelper.ExecuteDatatable(sSQL, [GLOBAL].CONFIG.SystemConnectionString)
                    If Not IsNothing(dtItem) AndAlso dtItem.Rows.Count > 0 Then
                        Result = dtItem.Rows(0).Item("tab_det").ToString.Trim
                    Else
                        Result = ""
                    End If

                Else
                    MessageBox.Show("No recibí el objeto que contiene los parámetros de conexión (LORVAVEX.PROCNASA.CONFIG)", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEENCPAGES.getEncTableName(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Lists the pages of all templates, ordered by pageorder. The inner join with dbconf_doc
        ''' drops pages whose templateid has no matching cve_doc. The filter num_doc &gt; 0 hides
        ''' pages negated by deletelogic. It returns Nothing when the table name or configuration is
        ''' missing, or after an error.
        ''' </summary>
        Public Shared Function getAllPages() As DataTable
            Dim sSQL As String
            Dim dtItem As DataTable = Nothing
            Dim encTableName As String

            Try
                If Not IsNothing([GLOBAL].CONFIG) AndAlso Not [GLOBAL].CONFIG.SystemConnectionString.Trim = String.Empty Then

                    encTableName = getEncTableName()
                    If Not IsNothing(encTableName) AndAlso Not encTableName.Trim = String.Empty Then

                        sSQL = "select enc.cve_enc, enc.num_doc, doc.desc_doc, enc.pagename, enc.pagedescription, enc.pageorder " &
                                "from " & encTableName & " enc " &
                                "inner join dbconf_doc doc on enc.templateid = doc.cve_doc " &
                                "where enc.num_doc > 0 " &
                                "order by enc.pageorder;"
                        dtItem = DataAccess.SqlHelper.ExecuteDatatable(sSQL, [GLOBAL].CONFIG.SystemConnectionString)
                        getAllPages = dtItem
                    Else
                        MessageBox.Show("No encuentro la tabla de encabezado del book de pestañas en encabezado.")
                    End If

                Else
                    MessageBox.Show("No recibí el objeto con los datos de conexión (LORVAVEX.PROCNASA.CONFIG).")
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEENCPAGES.getAllPages(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ''' <summary>
        ''' Same query as the parameterless overload, restricted to one template. template_id is
        ''' concatenated into the SQL text as a number.
        ''' </summary>
        Public Shared Function getAllPages(ByVal template_id As Integer) As DataTable
            Dim sSQL As String
            Dim dtItem As DataTable = Nothing
            Dim encTableName As String

            Try
                If Not IsNothing([GLOBAL].CONFIG) AndAlso Not [GLOBAL].CONFIG.SystemConnectionString.Trim = String.Empty Then

                    encTableName = getEncTableName()
                    If Not IsNothing(encTableName) AndAlso Not encTableName.Trim = String.Empty Then

                        sSQL = "select enc.cve_enc, enc.num_doc, doc.desc_doc, enc.pagename, enc.pagedescription, enc.pageorder " &
                                "from " & encTableName & " enc " &
                                "inner join dbconf_doc doc on enc.templateid = doc.cve_doc " &
                                "where doc.cve_doc = " & template_id & " and enc.num_doc > 0 " &
                                "order by enc.pageorder;"
                        dtItem = DataAccess.SqlHelper.ExecuteDatatable(sSQL, [GLOBAL].CONFIG.SystemConnectionString)
                        getAllPages = dtItem
                    Else
                        MessageBox.Show("No encuentro la tabla de encabezado del book de pestañas en encabezado.")
                    End If

                Else
                    MessageBox.Show("No recibí el objeto con los datos de conexión (LORVAVEX.PROCNASA.CONFIG).")
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEENCPAGES.getAllPages(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ''' <summary>
        ''' Builds an array of page objects for one template from the same query used by
        ''' getAllPages(template_id). It returns an empty array when no rows match or when the table
        ''' name or configuration is missing, because itemColl is assigned after those branches. It
        ''' returns Nothing only when an exception occurs.
        ''' </summary>
        Public Shared Function getPageCollection(ByVal template_id As Integer) As CLS_TEMPLATEENCPAGES()
            Dim sSQL As String
            Dim dtItem As DataTable
            ' An upper bound of -1 creates an array of length 0, so the first ReDim Preserve gives
            ' length 1.
            Dim itemColl(-1) As CLS_TEMPLATEENCPAGES
            Dim encTableName As String

            getPageCollection = Nothing

            Try
                If Not IsNothing([GLOBAL].CONFIG) AndAlso Not [GLOBAL].CONFIG.SystemConnectionString.Trim = String.Empty Then

                    encTableName = getEncTableName()
                    If Not IsNothing(encTableName) AndAlso Not encTableName.Trim = String.Empty Then

                        sSQL = "select enc.cve_enc, enc.num_doc, doc.desc_doc, enc.pagename, enc.pagedescription, enc.pageorder " &
                                "from " & encTableName & " enc " &
                                "inner join dbconf_doc doc on enc.templateid = doc.cve_doc " &
                                "where doc.cve_doc = " & template_id & " and enc.num_doc > 0 " &
                                "order by enc.pageorder;"
                        dtItem = DataAccess.SqlHelper.ExecuteDatatable(sSQL, [GLOBAL].CONFIG.SystemConnectionString)

                        If Not IsNothing(dtItem) AndAlso dtItem.Rows.Count > 0 Then
                            For Each r As DataRow In dtItem.Rows
                                ' Grows the array by one slot per row while keeping earlier items.
                                ' With 3 rows the length goes 1, 2, 3, and each new object is
                                ' stored in the last slot.
                                ReDim Preserve itemColl(itemColl.Length)
                                itemColl(itemColl.Length - 1) = New CLS_TEMPLATEENCPAGES
                                With itemColl(itemColl.Length - 1)
                                    .PAGEDESCRIPTION = r.Item("pagedescription").ToString.Trim
                                    ' Copying num_doc into PAGEID means that calling save on these
                                    ' objects runs an update, not an insert.
                                    .PAGEID = r.Item("num_doc")
                                    ' Unlike the description, the name is assigned without Trim.
                                    .PAGENAME = r.Item("pagename")
                                    .PAGEORDER = r.Item("pageorder")
                                    ' The template id comes from the argument, not from the row.
                                    ' The WHERE clause on doc.cve_doc makes the two agree.
                                    .TEMPLATEID = template_id
                                End With
                            Next
                        End If

                    Else
                        MessageBox.Show("No encuentro la tabla de encabezado del book de pestañas en encabezado.")
                    End If

                Else
                    MessageBox.Show("No recibí el objeto con los datos de conexión (LORVAVEX.PROCNASA.CONFIG).")
                End If

                getPageCollection = itemColl

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEENCPAGES.getAllPages(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ''' <summary>
        ''' Logically deletes a page by negating its num_doc in both the header and the detail
        ''' tables, inside one transaction. It returns the value of ExecuteNonQuery for the batch,
        ''' or 0 when a check fails or an exception occurs.
        ''' </summary>
        Public Shared Function deletelogic(ByVal num_doc As Integer) As Integer
            Dim sSQL As String
            Dim dtItem As DataTable
            Dim encTable As String = ""
            Dim detTable As String = ""
            Dim loginname As String = ""

            Try

                If Not IsNothing([GLOBAL].CONFIG) AndAlso Not [GLOBAL].CONFIG.SystemConnectionString.Trim = String.Empty Then

                    sSQL = "select m.tab_enc, m.tab_det from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = 'TemplatePages_Sist' and interno = 1 and estatus = 'A';"
                    dtItem = DataAccess.SqlHelper.ExecuteDatatable(sSQL, [GLOBAL].CONFIG.SystemConnectionString)

                    If Not IsNothing(dtItem) AndAlso dtItem.Rows.Count > 0 Then

                        encTable = dtItem.Rows(0).Item("tab_enc").ToString.Trim
                        detTable = dtItem.Rows(0).Item("tab_det").ToString.Trim

                        If Not IsNothing([GLOBAL].gUsuario) AndAlso Not [GLOBAL].gUsuario.Login.Trim = String.Empty Then loginname = [GLOBAL].gUsuario.Login

                        If Not encTable.Trim = String.Empty AndAlso Not detTable.Trim = String.Empty Then

                            ' Example: num_doc 8 becomes -8 in both tables, so the num_doc > 0
                            ' filters stop listing it. Calling again with 8 then matches nothing.
                            ' Only the header update records the user in ultimousr.
                            sSQL = "update " & encTable & " set fha_cambio = getdate(), ultimousr = @usuario, num_doc = num_doc * (-1) where num_doc = " & num_doc & "; " & vbNewLine &
                                    "update " & detTable & " set fha_cambio = getdate(), num_doc = num_doc * (-1) where num_doc = " & num_doc & "; " & vbNewLine

                            sSQL = "begin tran " & vbNewLine & sSQL & " commit tran " & vbNewLine
                            Using cn As New SqlConnection([GLOBAL].CONFIG.SystemConnectionString)
                                Using cmd As New SqlCommand(sSQL, cn)
                                    cmd.Parameters.AddWithValue("@usuario", If(loginname, ""))
                                    cn.Open()
                                    Return cmd.ExecuteNonQuery()
                                End Using
                            End Using
                        Else
                            MessageBox.Show("No encontré la información de encabezado y detalle.")
                        End If

                    Else
                        MessageBox.Show("No encontré la información de encabezado y detalle.")
                    End If

                Else
                    MessageBox.Show("No recibí los parametros de conexión (Config).")
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEENCPAGES.deletelogic(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ''' <summary>
        ''' Reads every column of the header row with the given num_doc, without the num_doc &gt; 0
        ''' filter, so a negative id reaches a logically deleted row. Unlike the other methods, it
        ''' does not check [GLOBAL].CONFIG first, and it returns Nothing after an error.
        ''' </summary>
        Public Shared Function getPageEnc(ByVal page_id As Integer) As DataTable
            Dim encTable As String
            Dim sql As String
            getPageEnc = Nothing

            Try
                encTable = getEncTableName()
                sql = "select * from " & encTable & " where num_doc = " & page_id & " ; "
                getPageEnc = SqlHelper.ExecuteDatatable(sql, [GLOBAL].CONFIG.SystemConnectionString)
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEENCPAGES.getPageEnc(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

#End Region

    End Class

End Namespace
