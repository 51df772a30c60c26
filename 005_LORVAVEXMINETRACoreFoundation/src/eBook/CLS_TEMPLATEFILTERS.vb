' Loads, saves, soft-deletes and evaluates saved template filters, each kept as one header row
' plus detail rows in two tables whose names are looked up at run time from dbMaestra joined to
' dbconf_bloq for the internal block 'TemplateFilters_Sist'. An instance holds one filter: the id
' constructor reads the header through getFilterEnc and rebuilds the detail as CTRL_FILTRO
' controls through getFilterCollection, while save runs validatefilter inside insert or update and
' sends one transaction built as SQL text. Shared methods list filters and turn a stored filter
' into a condition string, asking the user through frmInputTemplateFilters or taking values from a
' parameter list. Every database call uses SqlHelper with [GLOBAL].CONFIG.CONN_STRING_BOOK, and
' the try blocks show errors in message boxes instead of throwing, so a failed call returns its
' type's default.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Globalization

Namespace eBook
    Public Class CLS_TEMPLATEFILTERS

        ''' <summary>
        ''' Passed to CLS_INTERNALBOOKSTRUCT.checkBookStruct; the SQL text in this class repeats the
        ''' same block name literally, so changing only this constant would not change which block
        ''' the queries look up.
        ''' </summary>
        Public Const bookName_ As String = "TemplateFilters_Sist"

        ''' <summary>
        ''' num_doc of the header row. save treats values above zero as an existing filter and
        ''' anything else as new; deletelogic turns num_doc negative, so positive ids are the ones
        ''' that getAllFilters lists.
        ''' </summary>
        Private _filterId As Integer
        Private _templateId As Integer
        ''' <summary>
        ''' Stored as filterstring, cut to its first 4000 characters on write; when m_modifiedQuery
        ''' is true it holds a prefixed query whose variable names getTemplateFilterString replaces
        ''' with values.
        ''' </summary>
        Private _filterSelection As String = ""
        ''' <summary>
        ''' Stored as filterdescrip, cut to its first 1000 characters; validatefilter rejects a
        ''' blank value.
        ''' </summary>
        Private _filterDescription As String = ""
        ''' <summary>
        ''' Chooses how getTemplateFilterString builds its result: true returns the stored
        ''' filterstring with variables replaced, false joins conditions built from the detail rows.
        ''' Written as 1 or 0.
        ''' </summary>
        Private m_modifiedQuery As Boolean = False
        ''' <summary>
        ''' Each non-Nothing element becomes one detail row on save; Nothing elements are skipped.
        ''' An empty array passes validation, but Nothing does not.
        ''' </summary>
        Private _filterCollection() As CTRL_FILTRO

        ''' <summary>
        ''' Leaves the id at 0, so save inserts a new filter and takes its num_doc from the block's
        ''' folio.
        ''' </summary>
        Sub New()

        End Sub

        ''' <summary>
        ''' Loads header and detail at once; if no header row matches, getFilterConfig shows a
        ''' message and the fields keep their defaults.
        ''' </summary>
        Sub New(ByVal idFilter As Integer)
            _filterId = idFilter
            getFilterConfig()
        End Sub

        Public Property FILTERID() As Integer
            Get
                Return _filterId
            End Get
            Set(ByVal value As Integer)
                _filterId = value
            End Set
        End Property

        Public Property TEMPLATEID() As Integer
            Get
                Return _templateId
            End Get
            Set(ByVal value As Integer)
                _templateId = value
            End Set
        End Property

        Public Property FILTERSELECTION() As String
            Get
                Return _filterSelection
            End Get
            Set(ByVal value As String)
                _filterSelection = value
            End Set
        End Property

        Public Property FILTERDESCRIPTION() As String
            Get
                Return _filterDescription
            End Get
            Set(ByVal value As String)
                _filterDescription = value
            End Set
        End Property

        Public Property MODIFIEDQUERY() As Boolean
            Get
                Return m_modifiedQuery
            End Get
            Set(ByVal value As Boolean)
                m_modifiedQuery = value
            End Set
        End Property

        Public Property FILTERCOLLECTION() As CTRL_FILTRO()
            Get
                Return _filterCollection
            End Get
            Set(ByVal value As CTRL_FILTRO())
                _filterCollection = value
            End Set
        End Property
        ''' <summary>
        ''' Determina si el objeto debe insertar o actualizar el filtro.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function save() As Integer
            Try
                ' update returns the header @@rowcount (1 when the row existed) and insert returns
                ' the new num_doc, so a 0 result means validation failed, the configuration was
                ' missing, or an error was shown.
                If _filterId > 0 Then
                    Return update()
                Else
                    Return insert()
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEFILTERS.save(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        ''' <summary>
        ''' Guarda el filtro actual.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function insert() As Integer
            Try

                ' Both the configuration object and a non-blank connection string are required;
                ' otherwise a message is shown and the function returns 0.
                If [GLOBAL].CONFIG IsNot Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK.Trim() <> String.Empty Then

                    ' validatefilter shows its own message on failure, so nothing more is reported
                    ' here and 0 is returned.
                    If validatefilter() Then

                        ' Revisamos si existe la configuración del book interno "Filtros"
                        ' De este modo obtenemos los nombres de las tablas de encabezado y detalle.

                        Dim strSql As String = "select m.tab_enc, m.tab_det from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = 'TemplateFilters_Sist' and interno = 1 and estatus = 'A';"
                        Dim dt As DataTable
                        Dim tabEnc As String = ""
                        Dim tabDet As String = ""
                        Dim usr As String = ""

                        ' Only an active internal block row counts; when several rows match, only
                        ' the first row's table names are used.
                        dt = SqlHelper.ExecuteDatatable(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK)

                        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

                            tabEnc = dt.Rows(0).Item("tab_enc").ToString().Trim()
                            tabDet = dt.Rows(0).Item("tab_det").ToString().Trim()

                            ' The login is stored as usuario; with no logged-in user an empty
                            ' string is written.
                            If [GLOBAL].gUsuario IsNot Nothing AndAlso [GLOBAL].gUsuario.Login.Trim() <> String.Empty Then
                                usr = [GLOBAL].gUsuario.Login
                            End If

                            ' Both names are concatenated straight into the SQL that follows, so
                            ' neither may be blank.
                            If tabEnc.Trim() <> "" AndAlso tabDet.Trim() <> String.Empty Then

                                ' Construimos la consulta que inserta.

                                strSql = "declare @num_doc numeric(18,0) ;" & vbCrLf & _
                                        "declare @cve_enc numeric(18,0) ;" & vbCrLf & _
                                        "declare @cve_bloq numeric(18,0) ;" & vbCrLf & _
                                        "select @cve_bloq = cve_bloq, @num_doc = fol_act from dbconf_bloq where des_bloq = 'TemplateFilters_Sist' and estatus = 'A' and interno = 1; " & vbCrLf

                                ' The batch reads cve_bloq and the current folio fol_act into
                                ' variables, inserts the header with that folio as num_doc, then
                                ' keeps @@identity as @cve_enc so every detail row below points to
                                ' this header and shares its num_doc.
                                strSql &= "insert into " & tabEnc & "(cve_bloq, num_doc, fha_alta, usuario, templateid, filterstring, filterdescrip, modifiedquery) " & _
                                            "values (@cve_bloq, @num_doc, getdate(), '" & LORVAVEX.EVRERA.Funciones.sqlEscape(usr) & "', " & CStr(_templateId) & ", " & _
                                            "'" & LORVAVEX.EVRERA.Funciones.sqlEscape(Mid(_filterSelection, 1, 4000)) & "', " & _
                                            "'" & LORVAVEX.EVRERA.Funciones.sqlEscape(Mid(_filterDescription, 1, 1000)) & "', " & _
                                            "" & IIf(m_modifiedQuery = True, "1", "0") & "); " & vbCrLf & _
                                            "select @cve_enc = @@identity ;" & vbCrLf

                                ' Insertamos el detalle actual.

                                For Each filtro As CTRL_FILTRO In _filterCollection

                                    ' Empty slots in the array are skipped rather than raising an
                                    ' error.
                                    If filtro IsNot Nothing Then

                                        ' Each detail row takes compara from the uppercased
                                        ' cboConcatena text and operator from
                                        ' cboOperador.SelectedValue, so a control with no selected
                                        ' operator throws on ToString and the catch returns 0. For
                                        ' FECHA the date picker value is written as a short date
                                        ' string in the current culture, which getFilterCollection
                                        ' parses back with IsDate and CDate. ask is 1 when
                                        ' chkPreguntar is checked.
                                        With filtro

                                            strSql &= "insert into " & tabDet & " (cve_bloq, cve_enc, num_doc, fha_alta, usuario, variablename, compara, fielddesc, dbfieldname, fieldbooktype, sec_type, operator, defvalue, ask) " & _
                                                        "values (@cve_bloq, @cve_enc, @num_doc, getdate(), '" & LORVAVEX.EVRERA.Funciones.sqlEscape(usr) & "', '" & .NombreFiltro & "', '" & (.cboConcatena.Text).ToUpper() & "', '" & LORVAVEX.EVRERA.Funciones.sqlEscape(.descCampos.Trim()) & "', '" & .nomCampo.Trim() & "', " & _
                                                        "'" & .tipoCampo.Trim().ToUpper() & "', '" & .tipoSec.Trim().ToUpper() & "', '" & .cboOperador.SelectedValue.ToString().Trim() & "', " & _
                                                        "'" & IIf(Trim(.tipoCampo.ToUpper) = "FECHA", .dtpFiltro.Value.ToShortDateString, LORVAVEX.EVRERA.Funciones.sqlEscape(.txtFiltro.Text.Trim)) & "', " & _
                                                        "" & IIf(.chkPreguntar.Checked = True, "1", "0") & "); " & vbCrLf

                                        End With

                                    End If


                                Next

                                ' The folio is advanced only after it has been used, so the next
                                ' insert gets the following number; for example, fol_act 57 gives
                                ' this filter num_doc 57 and leaves 58.
                                strSql &= "update dbconf_bloq set fol_act = fol_act + 1 where cve_bloq = @cve_bloq ;" & vbCrLf

                                ' Enviamos el identificador.
                                strSql &= "select @num_doc ; " & vbCrLf

                                ' Wrapping the whole batch in one begin/commit pair sends the
                                ' header, the details and the folio change as a single transaction
                                ' text.
                                strSql = "begin tran " & vbCrLf & _
                                         strSql & _
                                         " commit tran"

                                ' The only statement that returns a result set is the final select
                                ' @num_doc, so the scalar is the folio read at the start,
                                ' converted to Integer.
                                Return SqlHelper.ExecuteScalar(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK)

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
                MessageBox.Show("Error en la función CLS_TEMPLATEFILTERS.insert(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        ''' <summary>
        ''' Actualiza el filtro actual.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function update() As Integer
            Try

                ' Same preconditions as insert: configuration and connection string, then
                ' validatefilter, then table names from the block.
                If [GLOBAL].CONFIG IsNot Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK.Trim() <> String.Empty Then

                    If validatefilter() Then

                        ' Revisamos si existe la configuración del book interno "Filtros"
                        ' De este modo obtenemos los nombres de las tablas de encabezado y detalle.

                        Dim strSql As String = "select m.tab_enc, m.tab_det from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = 'TemplateFilters_Sist' and interno = 1 and estatus = 'A';"
                        Dim dt As DataTable
                        Dim tabEnc As String = ""
                        Dim tabDet As String = ""
                        Dim usr As String = ""

                        dt = SqlHelper.ExecuteDatatable(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK)

                        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

                            tabEnc = dt.Rows(0).Item("tab_enc").ToString().Trim()
                            tabDet = dt.Rows(0).Item("tab_det").ToString().Trim()

                            If [GLOBAL].gUsuario IsNot Nothing AndAlso [GLOBAL].gUsuario.Login.Trim() <> String.Empty Then
                                usr = [GLOBAL].gUsuario.Login
                            End If

                            If tabEnc.Trim() <> "" AndAlso tabDet.Trim() <> String.Empty Then

                                ' Construimos la consulta que actualiza.

                                strSql = "declare @cve_enc numeric(18,0) ;" & vbCrLf & _
                                        "declare @cve_bloq numeric(18,0) ;" & vbCrLf & _
                                        "declare @actualizado int ; " & vbCrLf & _
                                        "select @cve_bloq = cve_bloq, @cve_enc = cve_enc from " & tabEnc & " where num_doc = " & CStr(_filterId) & " ; " & vbCrLf

                                ' The batch reads @cve_bloq and @cve_enc from the existing header
                                ' with this num_doc, updates that header, and keeps @@rowcount in
                                ' @actualizado, so the function returns 1 when the header existed
                                ' and 0 when none matched.
                                strSql &= "update " & tabEnc & " set fha_cambio = getdate(), ultimousr = '" & LORVAVEX.EVRERA.Funciones.sqlEscape(usr) & "', " & _
                                          " filterstring = " & "'" & LORVAVEX.EVRERA.Funciones.sqlEscape(Mid(_filterSelection, 1, 4000)) & "', " & _
                                          " filterdescrip = " & "'" & LORVAVEX.EVRERA.Funciones.sqlEscape(Mid(_filterDescription, 1, 1000)) & "', " & _
                                          " templateid = " & CStr(_templateId) & ", " & _
                                          " modifiedquery = " & IIf(m_modifiedQuery = True, "1", "0") & _
                                          " where num_doc = " & _filterId & "; " & vbCrLf & _
                                          " select @actualizado = @@rowcount ;" & vbCrLf
                                ' Eliminamos las filas del detalle pra insertarlas nuevamente.

                                strSql &= "delete " & tabDet & " where num_doc = " & CStr(_filterId) & " ; " & vbCrLf

                                ' Recorremos la colección de filtros para insertarlos.

                                For Each filtro As CTRL_FILTRO In _filterCollection

                                    ' The detail rows for this num_doc are deleted just before
                                    ' this loop, so the collection fully replaces them and an
                                    ' empty array leaves the filter with no detail rows.
                                    If filtro IsNot Nothing Then

                                        With filtro

                                            strSql &= "insert into " & tabDet & " (cve_bloq, cve_enc, num_doc, fha_alta, usuario, variablename, compara, fielddesc, dbfieldname, fieldbooktype, sec_type, operator, defvalue, ask) " & _
                                                        "values (@cve_bloq, @cve_enc, " & CStr(_filterId) & ", getdate(), '" & LORVAVEX.EVRERA.Funciones.sqlEscape(usr) & "', '" & .NombreFiltro & "', '" & (.cboConcatena.Text).ToUpper() & "', '" & LORVAVEX.EVRERA.Funciones.sqlEscape(.descCampos.Trim()) & "', '" & .nomCampo.Trim() & "', " & _
                                                        "'" & .tipoCampo.Trim().ToUpper() & "', '" & .tipoSec.Trim().ToUpper() & "', '" & .cboOperador.SelectedValue.ToString().Trim() & "', " & _
                                                        "'" & IIf(Trim(.tipoCampo.ToUpper) = "FECHA", .dtpFiltro.Value.ToShortDateString, LORVAVEX.EVRERA.Funciones.sqlEscape(.txtFiltro.Text.Trim)) & "', " & _
                                                        "" & IIf(.chkPreguntar.Checked = True, "1", "0") & "); " & vbCrLf

                                        End With

                                    End If


                                Next

                                ' Enviamos el identificador.
                                strSql &= "select @actualizado ; " & vbCrLf

                                ' Delete and reinsert run in one transaction text, so the detail
                                ' is replaced as one batch.
                                strSql = "begin tran " & vbCrLf & _
                                         strSql & _
                                         " commit tran"

                                ' Returns @actualizado, the row count of the header update,
                                ' converted to Integer.
                                Return SqlHelper.ExecuteScalar(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK)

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
                MessageBox.Show("Error en la función CLS_TEMPLATEFILTERS.update(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        ''' <summary>
        ''' Obtiene la configuracion del filtro actual y la muestra en el objeto.
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub getFilterConfig()
            Try
                ' Obtenemos el encabezado del filtro.
                Dim dt As DataTable

                ' Reads the header row by num_doc; only the first row is used.
                dt = getFilterEnc(_filterId)

                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

                    ' templateid and modifiedquery are only assigned when not DBNull, so null
                    ' columns keep the field defaults (0 and False).
                    If IsDBNull(dt.Rows(0).Item("templateid")) = False Then _templateId = CInt(dt.Rows(0).Item("templateid"))

                    ' Text columns go through ToString, so a DBNull filterstring or filterdescrip
                    ' becomes an empty string.
                    _filterSelection = dt.Rows(0).Item("filterstring").ToString().Trim()
                    _filterDescription = dt.Rows(0).Item("filterdescrip").ToString().Trim()
                    If IsDBNull(dt.Rows(0).Item("modifiedquery")) = False Then m_modifiedQuery = CBool(dt.Rows(0).Item("modifiedquery"))

                    ' Obtenemos la colección de filtros.

                    _filterCollection = getFilterCollection(_filterId)

                Else
                    ' A missing header leaves _filterCollection as Nothing, so a later save fails
                    ' validatefilter.
                    MessageBox.Show("No encontré la información del filtro seleccionado.")
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEFILTERS.getFilterConfig(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
        ''' <summary>
        ''' Valida la configuración del objeto para insertar o actualizar el filtro.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function validatefilter() As Boolean
            Try
                ' Checks run in a fixed order and stop at the first failure, so the user only sees
                ' one message per save attempt.
                If _templateId <= 0 Then
                    MessageBox.Show("No recibí la información de la plantilla.")
                    Return False
                End If

                If _filterSelection.Trim() = String.Empty Then
                    MessageBox.Show("No recibí la información del filtro.")
                    Return False
                End If

                If _filterDescription.Trim() = String.Empty Then
                    MessageBox.Show("No recibí la descripción del filtro.")
                    Return False
                End If

                ' Only Nothing is rejected; an array with zero elements or only Nothing elements
                ' passes and saves a header without detail rows.
                If _filterCollection Is Nothing Then
                    MessageBox.Show("No recibí la colección de filtros.")
                    Return False
                End If
                Return True

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEFILTERS.validatefilter(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        ''' <summary>
        ''' Verifica la existencia del book interno de filtros.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub checkBookStruct()

            Dim oclsIBS As New CLS_INTERNALBOOKSTRUCT

            Try

                ' This check compares the connection string without trimming, unlike insert and
                ' update.
                If [GLOBAL].CONFIG IsNot Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK <> String.Empty Then

                    ' The structure check is delegated by block name.
                    CLS_INTERNALBOOKSTRUCT.checkBookStruct(bookName_)

                Else
                    MessageBox.Show("No recibí el objeto que contiene los parámetros de conexión (LORVAVEX.PROCNASA.CONFIG)", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEFILTERS.checkBookStruct(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Sub
        ''' <summary>
        ''' Revisa si existe la configuración del book interno de filtros y devuelve el identificador. 
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function getInternalBookId() As Integer
            Try

                Dim strSql As String
                Dim cve_bloq As Integer = 0

                ' Without configuration a message is shown and the function returns 0.
                If [GLOBAL].CONFIG IsNot Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK <> String.Empty Then

                    strSql = "select cve_bloq from dbconf_bloq where des_bloq = 'TemplateFilters_Sist' and interno = 1 and estatus = 'A';"

                    ' ExecuteScalar returns Nothing when no row matches, which converts to 0; a
                    ' non-numeric or DBNull value would throw and be reported by the catch.
                    cve_bloq = SqlHelper.ExecuteScalar(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK)

                    Return cve_bloq

                Else
                    MessageBox.Show("No recibí el objeto que contiene los parámetros de conexión (LORVAVEX.PROCNASA.CONFIG)", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEFILTERS.getInternalBookId(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        ''' <summary>
        ''' Revisa si existe la configuración del book interno de filtros y devuelve el nombre de la tabla de encabezado. 
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function getEncTableName() As String
            ' Setting the return value first means every path that does not reach a Return,
            ' including the error path, yields an empty string.
            getEncTableName = ""
            Try

                Dim strSql As String
                Dim dt As DataTable

                If [GLOBAL].CONFIG IsNot Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK <> String.Empty Then

                    strSql = "select m.tab_enc from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = 'TemplateFilters_Sist' and interno = 1 and estatus = 'A';"

                    dt = SqlHelper.ExecuteDatatable(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK)

                    ' Only the first matching row is read; no match returns an empty string, which
                    ' callers treat as the table not being found.
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        Return dt.Rows(0).Item("tab_enc").ToString().Trim()
                    Else
                        Return ""
                    End If

                Else
                    MessageBox.Show("No recibí el objeto que contiene los parámetros de conexión (LORVAVEX.PROCNASA.CONFIG)", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEFILTERS.getEncTableName(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        ''' <summary>
        ''' Revisa si existe la configuración del book interno de filtros y devuelve el nombre de la tabla de detalle. 
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function getDetTableName() As String
            ' Same pattern as getEncTableName, reading tab_det instead of tab_enc.
            getDetTableName = ""
            Try

                Dim strSql As String
                Dim dt As DataTable

                If [GLOBAL].CONFIG IsNot Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK <> String.Empty Then

                    strSql = "select m.tab_det from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = 'TemplateFilters_Sist' and interno = 1 and estatus = 'A';"

                    dt = SqlHelper.ExecuteDatatable(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK)

                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        Return dt.Rows(0).Item("tab_det").ToString().Trim()
                    Else
                        Return ""
                    End If

                Else
                    MessageBox.Show("No recibí el objeto que contiene los parámetros de conexión (LORVAVEX.PROCNASA.CONFIG)", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEFILTERS.getEncTableName(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        ''' <summary>
        ''' Obtiene todos los filtros generales y locales del sistema.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function getAllFilters() As DataTable

            Dim dt As DataTable = Nothing

            Try

                If [GLOBAL].CONFIG IsNot Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK.Trim() <> String.Empty Then

                    Dim strSql As String
                    ' The header table name comes from a separate query on each call.
                    Dim tabEnc As String = getEncTableName()

                    If tabEnc IsNot Nothing AndAlso tabEnc.Trim() <> String.Empty Then

                        ' num_doc > 0 hides filters that deletelogic negated. The inner join drops
                        ' filters whose templateid has no row in dbconf_doc and adds that
                        ' template's desc_doc.
                        strSql = "select enc.cve_enc, enc.num_doc, doc.desc_doc, enc.filterstring, enc.filterdescrip from " & tabEnc & " enc " & _
                                 "inner join dbconf_doc doc on enc.templateid = doc.cve_doc where enc.num_doc > 0 ;"

                        dt = SqlHelper.ExecuteDatatable(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK)

                        ' When configuration or table name is missing, a message is shown and
                        ' Nothing is returned, so callers must check for Nothing.
                        Return dt

                    Else
                        MessageBox.Show("No encuentro la tabla de encabezado del book de filtros.")
                    End If

                Else
                    MessageBox.Show("No recibí el objeto con los datos de conexión (LORVAVEX.PROCNASA.CONFIG).")
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEFILTERS.getAllFilters(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        ''' <summary>
        ''' Obtiene todos los filtros generales y locales del sistema asociados a la plantilla que se envía.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function getAllFilters(ByVal template_id As Integer) As DataTable

            Dim dt As DataTable = Nothing

            Try

                If [GLOBAL].CONFIG IsNot Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK.Trim() <> String.Empty Then

                    Dim strSql As String
                    Dim tabEnc As String = getEncTableName()

                    If tabEnc IsNot Nothing AndAlso tabEnc.Trim() <> String.Empty Then

                        ' Returns filters of the given template plus those of its plantillapadre;
                        ' for example template 12 with plantillapadre 5 yields filters saved for
                        ' 12 and for 5, still excluding negated num_doc values.
                        strSql = "select enc.cve_enc, enc.num_doc, doc.desc_doc, enc.filterstring, enc.filterdescrip from " & tabEnc & " enc " & _
                                 "inner join dbconf_doc doc on enc.templateid = doc.cve_doc where " & _
                                 "(doc.cve_doc = " & CStr(template_id) & " or doc.cve_doc in " & _
                                 "(select dos.plantillapadre from dbconf_doc dos where dos.cve_doc = " & CStr(template_id) & ")) and enc.num_doc > 0 ;"

                        dt = SqlHelper.ExecuteDatatable(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK)

                        Return dt

                    Else
                        MessageBox.Show("No encuentro la tabla de encabezado del book de filtros.")
                    End If

                Else
                    MessageBox.Show("No recibí el objeto con los datos de conexión (LORVAVEX.PROCNASA.CONFIG).")
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEFILTERS.getAllFilters(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        ''' <summary>
        ''' Actualiza la fila el filtro cambiando el núm doc a negativo.
        ''' </summary>
        ''' <param name="num_doc"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function deletelogic(ByVal num_doc As Integer) As Integer
            Try

                ' Revisamos si existe la configuración del book interno "Filtros"
                ' De este modo obtenemos los nombres de las tablas de encabezado y detalle.

                Dim strSql As String = "select m.tab_enc, m.tab_det from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = 'TemplateFilters_Sist' and interno = 1 and estatus = 'A';"
                Dim dt As DataTable
                Dim tabEnc As String = ""
                Dim tabDet As String = ""
                Dim usr As String = ""

                ' Table names are resolved the same way as in insert and update.
                If [GLOBAL].CONFIG IsNot Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK.Trim() <> String.Empty Then

                    dt = SqlHelper.ExecuteDatatable(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK)

                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

                        tabEnc = dt.Rows(0).Item("tab_enc").ToString().Trim()
                        tabDet = dt.Rows(0).Item("tab_det").ToString().Trim()

                        If [GLOBAL].gUsuario IsNot Nothing AndAlso [GLOBAL].gUsuario.Login.Trim() <> String.Empty Then
                            usr = [GLOBAL].gUsuario.Login
                        End If

                        If tabEnc.Trim() <> "" AndAlso tabDet.Trim() <> String.Empty Then

                            ' Multiplying num_doc by -1 marks the header and its detail rows as
                            ' deleted without removing them; for example 57 becomes -57, so
                            ' lookups by 57 and getAllFilters no longer find it, and a second call
                            ' with 57 matches no rows.
                            strSql = "update " & tabEnc & " set fha_cambio = getdate(), ultimousr = '" & LORVAVEX.EVRERA.Funciones.sqlEscape(usr) & "', num_doc = num_doc * (-1) where num_doc = " & CStr(num_doc) & "; " & vbCrLf & _
                                     "update " & tabDet & " set fha_cambio = getdate(), num_doc = num_doc * (-1) where num_doc = " & CStr(num_doc) & "; " & vbCrLf

                            strSql = "begin tran " & vbCrLf & _
                                     strSql & _
                                     " commit tran " & vbCrLf

                            ' Both updates run in one transaction text; the result is the value
                            ' SqlHelper.ExecuteNonQuery reports for the batch.
                            Return SqlHelper.ExecuteNonQuery(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK)

                        Else
                            MessageBox.Show("No encontré la información de encabezado y detalle.")
                        End If

                    Else
                        MessageBox.Show("No encontré la información de encabezado y detalle.")
                    End If

                Else
                    MessageBox.Show("No recibí los parametros de conexión (LORVAVEX.PROCNASA.CONFIG).")
                End If


            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEFILTERS.insert(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        ''' <summary>
        ''' Obtiene el encabezado del filtro seleccionado.
        ''' </summary>
        ''' <param name="filter_id"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function getFilterEnc(ByVal filter_id As Integer) As DataTable
            Try

                ' The table name is not checked for blank here; an empty name produces invalid
                ' SQL, the error is shown and Nothing is returned.
                Dim tabEnc As String = getEncTableName()
                ' select * gives callers the templateid, filterstring, filterdescrip and
                ' modifiedquery columns they read by name.
                Dim strSql As String = "select * from " & tabEnc & " where num_doc = " & CStr(filter_id) & " ; "

                Return SqlHelper.ExecuteDatatable(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK)

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEFILTERS.getFilterDetail(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        ''' <summary>
        ''' Obtiene el detalle del filtro seleccionado.
        ''' </summary>
        ''' <param name="filter_id"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function getFilterDetail(ByVal filter_id As Integer) As DataTable
            Try

                Dim tabDet As String = getDetTableName()
                Dim strSql As String

                ' A blank detail table name shows an information message and returns Nothing.
                If tabDet.Trim() <> String.Empty Then

                    strSql = "select * from " & tabDet & " where num_doc = " & CStr(filter_id) & " ; "

                    Return SqlHelper.ExecuteDatatable(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK)

                Else
                    MessageBox.Show("No encuentro la tabla de filtros, su proyecto necesita actualizarse. Favor de consultarlo con su administrador.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEFILTERS.getFilterDetail(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        ''' <summary>
        ''' Devuelve una colección de filtros con el detalle del filtro que se envió.
        ''' </summary>
        ''' <param name="filter_id"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function getFilterCollection(ByVal filter_id As Integer) As CTRL_FILTRO()
            Try

                ' Starts as an empty array, so a filter with no detail rows returns zero elements
                ' rather than Nothing.
                Dim oList(-1) As CTRL_FILTRO
                ' No parent panel is passed, so the controls are created without being placed on a
                ' container here.
                Dim ppnlselFiltros As Panel = Nothing
                Dim dt As DataTable
                Dim index As Integer = 0

                dt = getFilterDetail(filter_id)

                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

                    For Each dr As DataRow In dt.Rows

                        ' Grows the array by one per row; three rows give lengths 1, 2 and 3, and
                        ' the new element is always the last index.
                        ReDim Preserve oList(oList.Length)
                        ' Creamos el filtro.
                        oList(oList.Length - 1) = New CTRL_FILTRO(ppnlselFiltros, dr.Item("dbfieldname").ToString().Trim(), dr.Item("fielddesc").ToString().Trim(), dr.Item("sec_type").ToString().Trim(), dr.Item("fieldbooktype").ToString().Trim(), 0, index)
                        ' Establecemos el valor de comparativo.
                        With oList(oList.Length - 1)
                            ' FindString returns -1 when no item starts with the stored compara
                            ' text, and setting SelectedIndex to -1 leaves nothing selected.
                            .cboConcatena.SelectedIndex = .cboConcatena.FindString(dr.Item("compara").ToString().Trim())
                            ' The operator is set both on the combo box and on the OPERATOR
                            ' property.
                            .cboOperador.SelectedValue = dr.Item("operator").ToString().Trim()
                            .OPERATOR = dr.Item("operator").ToString().Trim()

                            ' For FECHA rows the stored text is parsed only if IsDate accepts it
                            ' in the current culture; otherwise the date picker keeps its initial
                            ' value.
                            If dr.Item("fieldbooktype").ToString().Trim().ToUpper() = "FECHA" Then
                                If IsDBNull(dr.Item("defvalue").ToString().Trim()) = False AndAlso IsDate(dr.Item("defvalue").ToString().Trim()) = True Then
                                    .dtpFiltro.Value = CDate(dr.Item("defvalue").ToString().Trim())
                                End If
                            Else
                                .txtFiltro.Text = dr.Item("defvalue").ToString().Trim()
                            End If


                            ' ask is applied only when not DBNull, so a null ask leaves the check
                            ' box unchecked by default.
                            If IsDBNull(dr.Item("ask")) = False Then .chkPreguntar.Checked = CBool(dr.Item("ask"))

                            ' Rebuilt controls show their close button and the ask check box.
                            .DisplayBotonCerrar = True
                            .DisplaychkPreguntar = True

                        End With

                        ' Counts rows in order and is passed to each new control's constructor.
                        index += 1

                    Next

                End If

                Return oList

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEFILTERS.getFilterCollection(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        ''' <summary>
        ''' Devuelve un string struct query de acuerdo al comportamiento 'AskQueston' a los campos que hayan sido almacenados.
        ''' </summary>
        ''' <param name="filter_Id"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function getTemplateFilterString(ByVal filter_Id As Integer) As String
            ' Returns Nothing when the header or the detail is missing, an empty string when the
            ' dialog is cancelled, and otherwise a condition string built either from the stored
            ' prefixed query or from the detail rows.
            Dim frmIFT As frmInputTemplateFilters = Nothing
            Try

                Dim ctrlFilter As CTRL_SELFILTRO
                Dim dt As DataTable
                Dim dtenc As DataTable
                Dim lstFilters As New ArrayList
                Dim arrFilter() As DataRow
                Dim dr As DataRow
                Dim valorScreen As String = ""
                Dim filterString As String = ""
                Dim intValue As Integer
                Dim bln_cte As Boolean = False

                ' Obtenemos el detalle del filtro actual. 

                dt = getFilterDetail(filter_Id)
                ' Obtenemos el encabezado del filtro actual.

                dtenc = getFilterEnc(filter_Id)

                ' Both header and detail rows are required; without either, no Return is reached
                ' and the function returns Nothing.
                If dtenc IsNot Nothing AndAlso dtenc.Rows.Count > 0 _
                    AndAlso dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

                    ' Si hay filas con ask = 1 desplegamos la pantalla para preguntar el valor.

                    arrFilter = dt.Select("ask = 1", "", DataViewRowState.CurrentRows)

                    ' Rows with ask = 1 need a value from the user, so only then is the dialog
                    ' shown.
                    If arrFilter.Length > 0 Then
                        ' Instanciamos los controles de usuario para capturar los filtros generales.
                        frmIFT = New frmInputTemplateFilters

                        ' Agregamos los controles de usuario.
                        For intIndex = 0 To dt.Rows.Count - 1

                            ' One CTRL_SELFILTRO is added to the dialog panel for each asked row,
                            ' in detail-table order, named by variablename.
                            If IsDBNull(dt.Rows(intIndex).Item("ask")) = False AndAlso dt.Rows(intIndex).Item("ask") = 1 Then
                                dr = dt.Rows(intIndex)
                                ctrlFilter = New CTRL_SELFILTRO(frmIFT.pnlFilterContainer, dr.Item("variablename").ToString().Trim(), dr.Item("fielddesc").ToString().Trim(), dr.Item("operator").ToString().Trim(), dr.Item("fieldbooktype").ToString().Trim(), "", dr.Item("dbfieldname").ToString().Trim(), frmIFT.StaBar)
                                ctrlFilter.addControl()
                                ' Only the last control's height is kept and used for sizing; for
                                ' example three asked rows of 30 pixels give a form height of 3 *
                                ' 30 + 200 = 290.
                                intValue = ctrlFilter.Height
                            End If

                        Next

                        ' Redimensionamos el form dependiendo del header, la descripción y los filtros existentes.

                        frmIFT.Size = New Size(frmIFT.Size.Width, (arrFilter.Length * intValue) + 200)

                        ' Mostramos el formulario como dialogo.
                        frmIFT.ShowDialog()

                        ' Any result other than OK returns an empty string.
                        If frmIFT.DialogResult = Windows.Forms.DialogResult.OK Then

                            ' With a prefixed query, each control's variable name is replaced
                            ' everywhere in the stored filterstring by a literal built from what
                            ' the user entered.
                            If IsDBNull(dtenc.Rows(0).Item("modifiedquery")) = False _
                                AndAlso CBool(dtenc.Rows(0).Item("modifiedquery")) = True Then

                                ' Reemplazamos las variables del controles con el valor almancenado en la cadena 
                                ' prefijada del query y posteriormente lo regresamos.

                                filterString = dtenc.Rows(0).Item("filterstring").ToString().Trim()

                                ' Assumes every control in the panel is a CTRL_SELFILTRO; the loop
                                ' cast would fail on any other control type.
                                For Each control As CTRL_SELFILTRO In frmIFT.pnlFilterContainer.Controls

                                    Select Case control.tipoCampo.Trim().ToUpper()

                                        Case "TEXTO", "CLAVE"

                                            ' For TEXTO and CLAVE, a Compara of "=" wraps the text
                                            ' in percent signs for use with LIKE, so O'Neil
                                            ' becomes '%O''Neil%'; any other operator gives
                                            ' 'O''Neil'. Quotes are doubled in both cases.
                                            filterString = Replace(filterString, control.nomFiltro, IIf(control.Compara = "=", "'%" & control.txtFiltro.Text.Trim().Replace("'", "''") & "%'", "'" & control.txtFiltro.Text.Trim().Replace("'", "''") & "'"), 1, -1)

                                        Case "FECHA"

                                            ' Dates are written as yyyyMMdd with the invariant
                                            ' culture, so the literal does not depend on the
                                            ' machine's date format.
                                            filterString = Replace(filterString, control.nomFiltro, "'" & control.dtpFiltro.Value.ToString("yyyyMMdd", CultureInfo.InvariantCulture) & "'", 1, -1)

                                        Case Else

                                            ' Numeric text is inserted bare and other text quoted
                                            ' with doubled quotes, through sqlLiteral.
                                            filterString = Replace(filterString, control.nomFiltro, sqlLiteral(control.txtFiltro.Text.Trim()), 1, -1)

                                    End Select

                                Next
                                ' Enviamos la consulta prefijada de acuerdo al query de la tabla dbfiltrosenc.
                                Return filterString

                            End If


                            ' Regresamos el filterstring de acuerdo al valor en los controles e instanciamos 
                            ' uno por uno de acuerdo a los valores actuales.

                            Dim ctrlAsignar As CTRL_SELFILTRO = Nothing

                            ' Without a prefixed query, the condition is built by walking all
                            ' detail rows in order: asked rows take the value from their matching
                            ' control, the others use the stored defvalue.
                            For Each drFilter As DataRow In dt.Rows

                                If IsDBNull(drFilter.Item("ask")) = False AndAlso drFilter.Item("ask") = 1 Then
                                    ' Buscamos el control asignado.

                                    If ctrlAsignar IsNot Nothing Then
                                        ctrlAsignar.Dispose()
                                        ctrlAsignar = Nothing
                                    End If

                                    ' Controls are matched to rows by variable name, trimmed and
                                    ' compared case-insensitively; the first match wins.
                                    For Each control As CTRL_SELFILTRO In frmIFT.pnlFilterContainer.Controls
                                        If control.nomFiltro.Trim().ToUpper() = drFilter.Item("variablename").ToString().Trim().ToUpper() Then
                                            ctrlAsignar = control
                                            Exit For
                                        End If
                                    Next

                                    ' Buscamos el control que requiere instancia.

                                    If ctrlAsignar IsNot Nothing Then

                                        ' Date values are passed as short date strings, which
                                        ' generateFilterString parses again with IsDate and CDate
                                        ' in the same culture.
                                        valorScreen = generateFilterString(drFilter.Item("fieldbooktype").ToString().Trim(), drFilter.Item("dbfieldname").ToString().Trim(), drFilter.Item("operator").ToString().Trim(), IIf(ctrlAsignar.tipoCampo.Trim().ToUpper() = "FECHA", ctrlAsignar.dtpFiltro.Value.ToShortDateString(), ctrlAsignar.txtFiltro.Text.Trim()))

                                        If valorScreen.Trim() <> String.Empty Then
                                            ' The first non-empty piece is taken alone; each later
                                            ' piece is prefixed by AND when its own row's compara
                                            ' is "Y" and by OR otherwise, with no parentheses
                                            ' added, so for example a, b (Y), c (O) gives "a AND b
                                            ' OR c" and the first row's compara is never used.
                                            filterString &= IIf(filterString.Trim() = String.Empty, valorScreen, IIf(drFilter.Item("compara").ToString().Trim().ToUpper() = "Y", " AND ", " OR ") & valorScreen)
                                        End If

                                    End If

                                Else

                                    ' Regresamos el filterstring de acuerdo al valor en el detalle.

                                    valorScreen = generateFilterString(drFilter.Item("fieldbooktype").ToString().Trim(), drFilter.Item("dbfieldname").ToString().Trim(), drFilter.Item("operator").ToString().Trim(), drFilter.Item("defvalue").ToString().Trim())

                                    If valorScreen.Trim() <> String.Empty Then
                                        filterString &= IIf(filterString.Trim() = String.Empty, valorScreen, IIf(drFilter.Item("compara").ToString().Trim().ToUpper() = "Y", " AND ", " OR ") & valorScreen)
                                    End If

                                End If

                            Next

                            ' Enviamos el filterstring con base a los filtros preguntados.
                            Return filterString

                        Else ' Si cancelaron, regresamos una cadena vacía.
                            Return ""
                        End If

                    Else

                        ' With no asked rows, a prefixed query is returned exactly as stored,
                        ' variables and all.
                        If IsDBNull(dtenc.Rows(0).Item("modifiedquery")) = False _
                            AndAlso CBool(dtenc.Rows(0).Item("modifiedquery")) = True Then
                            ' Enviamos la consulta prefijada de acuerdo al query de la tabla dbfiltrosenc.
                            Return dtenc.Rows(0).Item("filterstring").ToString().Trim()
                        Else
                            ' Otherwise every detail row contributes its stored defvalue; rows
                            ' whose piece comes back empty, such as those with a blank value, are
                            ' left out.
                            For Each drowfilter As DataRow In dt.Rows

                                ' Regresamos el filterstring de acuerdo al valor en el detalle.

                                valorScreen = generateFilterString(drowfilter.Item("fieldbooktype").ToString().Trim(), drowfilter.Item("dbfieldname").ToString().Trim(), drowfilter.Item("operator").ToString().Trim(), drowfilter.Item("defvalue").ToString().Trim())

                                If valorScreen.Trim() <> String.Empty Then
                                    filterString &= IIf(filterString.Trim() = String.Empty, valorScreen, IIf(drowfilter.Item("compara").ToString().Trim().ToUpper() = "Y", " AND ", " OR ") & valorScreen)
                                End If

                            Next
                            Return filterString
                        End If

                    End If

                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEFILTERS.getTemplateFilterString(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' The dialog is disposed on every path, including returns from inside the Try and
                ' errors.
                If frmIFT IsNot Nothing Then frmIFT.Dispose()
            End Try
        End Function
        ''' <summary>
        ''' Sobrecarga la función getTemplateFilterString para pasar el valor mediante parametros.
        ''' </summary>
        ''' <param name="filter_Id"></param>
        ''' <param name="arrParams"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function getTemplateFilterString(ByVal filter_Id As Integer, ByVal arrParams As ArrayList) As String
            ' Presetting an empty string makes missing header or detail rows return "" here,
            ' unlike the single-argument overload, which returns Nothing.
            getTemplateFilterString = ""
            Dim frmIFT As frmInputTemplateFilters = Nothing
            Try

                Dim ctrlFilter As CTRL_SELFILTRO
                Dim dt As DataTable
                Dim dtenc As DataTable
                Dim lstFilters As New ArrayList
                Dim arrFilter() As DataRow
                Dim dr As DataRow
                Dim valorScreen As String = ""
                Dim filterString As String = ""
                Dim intValue As Integer
                Dim bln_cte As Boolean = False

                ' Obtenemos el detalle del filtro actual. 

                dt = getFilterDetail(filter_Id)
                ' Obtenemos el encabezado del filtro actual.

                dtenc = getFilterEnc(filter_Id)

                If dtenc IsNot Nothing AndAlso dtenc.Rows.Count > 0 _
                    AndAlso dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

                    ' Parameters are matched by position to the asked rows in table order; the
                    ' changes are made only to the in-memory DataTables and are never saved.
                    If arrParams IsNot Nothing AndAlso arrParams.Count > 0 Then

                        ' Si hay filas con ask = 1 desplegamos la pantalla para preguntar el valor.

                        arrFilter = dt.Select("ask = 1", "", DataViewRowState.CurrentRows)

                        If arrFilter.Length > 0 Then

                            For intIndex = 0 To arrFilter.Length - 1
                                ' A position beyond the list or a Nothing entry leaves that row
                                ' asked, so it still appears in the dialog; for example three
                                ' asked rows with ("A", Nothing) answer only the first.
                                If intIndex <= arrParams.Count - 1 AndAlso arrParams.Item(intIndex) IsNot Nothing Then
                                    ' Asignamos el valor en el array de parametros.
                                    arrFilter(intIndex).Item("defvalue") = arrParams.Item(intIndex).ToString().Trim()
                                    arrFilter(intIndex).Item("ask") = 0
                                    ' Each answered variable is replaced in the header's
                                    ' filterstring with variableLiteral, which formats it the same
                                    ' way the dialog path does, and ask is cleared so the row is
                                    ' no longer selected as asked.
                                    dtenc.Rows(0).Item("filterstring") = Replace(dtenc.Rows(0).Item("filterstring").ToString(), arrFilter(intIndex).Item("variablename").ToString().Trim(), variableLiteral(arrFilter(intIndex), arrFilter(intIndex).Item("defvalue").ToString()), 1, -1)
                                End If

                            Next

                        End If

                    End If

                    ' Si hay filas con ask = 1 desplegamos la pantalla para preguntar el valor.

                    arrFilter = dt.Select("ask = 1", "", DataViewRowState.CurrentRows)

                    ' The selection is repeated after the parameters are applied, so only
                    ' unanswered rows are prompted; when all were answered, no dialog is shown and
                    ' the branch without prompts uses the updated filterstring or defvalue
                    ' columns.
                    If arrFilter.Length > 0 Then
                        ' Instanciamos los controles de usuario para capturar los filtros generales.
                        frmIFT = New frmInputTemplateFilters

                        ' Agregamos los controles de usuario.
                        For intIndex = 0 To dt.Rows.Count - 1

                            ' Same dialog construction as the single-argument overload, limited to
                            ' rows still marked ask = 1.
                            If IsDBNull(dt.Rows(intIndex).Item("ask")) = False AndAlso dt.Rows(intIndex).Item("ask") = 1 Then
                                dr = dt.Rows(intIndex)
                                ctrlFilter = New CTRL_SELFILTRO(frmIFT.pnlFilterContainer, dr.Item("variablename").ToString().Trim(), dr.Item("fielddesc").ToString().Trim(), dr.Item("operator").ToString().Trim(), dr.Item("fieldbooktype").ToString().Trim(), "", dr.Item("dbfieldname").ToString().Trim(), frmIFT.StaBar)
                                ctrlFilter.addControl()
                                intValue = ctrlFilter.Height
                            End If

                        Next

                        ' Redimensionamos el form dependiendo del header, la descripción y los filtros existentes.

                        frmIFT.Size = New Size(frmIFT.Size.Width, (arrFilter.Length * intValue) + 200)

                        ' Mostramos el formulario como dialogo.
                        frmIFT.ShowDialog()

                        ' Cancelling returns an empty string even when some parameters were
                        ' already applied.
                        If frmIFT.DialogResult = Windows.Forms.DialogResult.OK Then

                            ' The filterstring read here already holds the literals from the
                            ' parameter list; only the variables of the remaining controls are
                            ' replaced.
                            If IsDBNull(dtenc.Rows(0).Item("modifiedquery")) = False _
                                AndAlso CBool(dtenc.Rows(0).Item("modifiedquery")) = True Then

                                ' Reemplazamos las variables del controles con el valor almancenado en la cadena 
                                ' prefijada del query y posteriormente lo regresamos.

                                filterString = dtenc.Rows(0).Item("filterstring").ToString().Trim()

                                For Each control As CTRL_SELFILTRO In frmIFT.pnlFilterContainer.Controls

                                    Select Case control.tipoCampo.Trim().ToUpper()

                                        Case "TEXTO", "CLAVE"

                                            filterString = Replace(filterString, control.nomFiltro, IIf(control.Compara = "=", "'%" & control.txtFiltro.Text.Trim().Replace("'", "''") & "%'", "'" & control.txtFiltro.Text.Trim().Replace("'", "''") & "'"), 1, -1)

                                        Case "FECHA"

                                            filterString = Replace(filterString, control.nomFiltro, "'" & control.dtpFiltro.Value.ToString("yyyyMMdd", CultureInfo.InvariantCulture) & "'", 1, -1)

                                        Case Else

                                            filterString = Replace(filterString, control.nomFiltro, sqlLiteral(control.txtFiltro.Text.Trim()), 1, -1)

                                    End Select

                                Next
                                ' Enviamos la consulta prefijada de acuerdo al query de la tabla dbfiltrosenc.
                                Return filterString

                            End If


                            ' Regresamos el filterstring de acuerdo al valor en los controles e instanciamos 
                            ' uno por uno de acuerdo a los valores actuales.

                            Dim ctrlAsignar As CTRL_SELFILTRO = Nothing

                            ' Rows answered by parameters now have ask = 0 and their defvalue set,
                            ' so they take the branch that reads defvalue.
                            For Each drFilter As DataRow In dt.Rows

                                If IsDBNull(drFilter.Item("ask")) = False AndAlso drFilter.Item("ask") = 1 Then
                                    ' Buscamos el control asignado.

                                    If ctrlAsignar IsNot Nothing Then
                                        ctrlAsignar.Dispose()
                                        ctrlAsignar = Nothing
                                    End If

                                    For Each control As CTRL_SELFILTRO In frmIFT.pnlFilterContainer.Controls
                                        If control.nomFiltro.Trim().ToUpper() = drFilter.Item("variablename").ToString().Trim().ToUpper() Then
                                            ctrlAsignar = control
                                            Exit For
                                        End If
                                    Next

                                    ' Buscamos el control que requiere instancia.

                                    If ctrlAsignar IsNot Nothing Then

                                        ' As in the single-argument overload, the matched
                                        ' control's date or text becomes the value for
                                        ' generateFilterString.
                                        valorScreen = generateFilterString(drFilter.Item("fieldbooktype").ToString().Trim(), drFilter.Item("dbfieldname").ToString().Trim(), drFilter.Item("operator").ToString().Trim(), IIf(ctrlAsignar.tipoCampo.Trim().ToUpper() = "FECHA", ctrlAsignar.dtpFiltro.Value.ToShortDateString(), ctrlAsignar.txtFiltro.Text.Trim()))

                                        If valorScreen.Trim() <> String.Empty Then
                                            filterString &= IIf(filterString.Trim() = String.Empty, valorScreen, IIf(drFilter.Item("compara").ToString().Trim().ToUpper() = "Y", " AND ", " OR ") & valorScreen)
                                        End If

                                    End If

                                Else

                                    ' Regresamos el filterstring de acuerdo al valor en el detalle.

                                    valorScreen = generateFilterString(drFilter.Item("fieldbooktype").ToString().Trim(), drFilter.Item("dbfieldname").ToString().Trim(), drFilter.Item("operator").ToString().Trim(), drFilter.Item("defvalue").ToString().Trim())

                                    If valorScreen.Trim() <> String.Empty Then
                                        filterString &= IIf(filterString.Trim() = String.Empty, valorScreen, IIf(drFilter.Item("compara").ToString().Trim().ToUpper() = "Y", " AND ", " OR ") & valorScreen)
                                    End If

                                End If

                            Next

                            ' Enviamos el filterstring con base a los filtros preguntados.
                            Return filterString

                        Else ' Si cancelaron, regresamos una cadena vacía.
                            Return ""
                        End If

                    Else

                        ' When every asked row was answered by a parameter, a prefixed query comes
                        ' back with all substitutions already made.
                        If IsDBNull(dtenc.Rows(0).Item("modifiedquery")) = False _
                            AndAlso CBool(dtenc.Rows(0).Item("modifiedquery")) = True Then
                            ' Enviamos la consulta prefijada de acuerdo al query de la tabla dbfiltrosenc.
                            Return dtenc.Rows(0).Item("filterstring").ToString().Trim()
                        Else
                            For Each drowfilter As DataRow In dt.Rows

                                ' Regresamos el filterstring de acuerdo al valor en el detalle.

                                valorScreen = generateFilterString(drowfilter.Item("fieldbooktype").ToString().Trim(), drowfilter.Item("dbfieldname").ToString().Trim(), drowfilter.Item("operator").ToString().Trim(), drowfilter.Item("defvalue").ToString().Trim())

                                If valorScreen.Trim() <> String.Empty Then
                                    filterString &= IIf(filterString.Trim() = String.Empty, valorScreen, IIf(drowfilter.Item("compara").ToString().Trim().ToUpper() = "Y", " AND ", " OR ") & valorScreen)
                                End If

                            Next
                            Return filterString
                        End If

                    End If

                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEFILTERS.getTemplateFilterString(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' The dialog is disposed on every path, as in the single-argument overload.
                If frmIFT IsNot Nothing Then frmIFT.Dispose()
            End Try
        End Function
        ''' <summary>
        ''' Genera el filterstring. Necesita los siguientes datos.
        ''' </summary>
        ''' <param name="FieldBookType"></param>
        ''' <param name="dbFieldName"></param>
        ''' <param name="operator"></param>
        ''' <param name="defvalue"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function generateFilterString(ByVal FieldBookType As String, ByVal dbFieldName As String, ByVal [operator] As String, ByVal defvalue As String) As String
            ' Presetting an empty string means an error or any blank input returns "".
            generateFilterString = ""
            Try
                Dim filterSring As String = ""

                ' Any blank argument yields an empty piece, which callers skip when joining
                ' conditions.
                If FieldBookType.Trim() <> String.Empty AndAlso dbFieldName.Trim() <> String.Empty _
                    AndAlso [operator].Trim() <> String.Empty AndAlso defvalue.Trim() <> String.Empty Then

                    Select Case FieldBookType.ToString().Trim().ToUpper()

                        ' For TEXTO and CLAVE, "=" becomes a LIKE with percent signs and other
                        ' operators keep the quoted value, e.g. nombre, "=", Ana gives nombre LIKE
                        ' '%Ana%', and nombre, "<>", Ana gives nombre <>'Ana'.
                        Case "TEXTO", "CLAVE"

                            filterSring &= dbFieldName.ToString().Trim() & " " & _
                                            IIf([operator].ToString().Trim() = "=", "LIKE '%", [operator].ToString().Trim() & "'") & _
                                            defvalue.ToString().Trim().Replace("'", "''") & _
                                            IIf([operator].ToString().Trim() = "=", "%'", "'")

                        ' FECHA values that IsDate rejects in the current culture produce an empty
                        ' piece, so that condition is dropped.
                        Case "FECHA"
                            ' Probamos que sea convertible a fecha.
                            If IsDate(defvalue.Trim()) Then
                                ' Valid dates are rewritten as quoted yyyyMMdd with the invariant
                                ' culture, e.g. field >= 'yyyyMMdd'.
                                filterSring &= dbFieldName.ToString().Trim() & " " & _
                                                [operator].ToString().Trim() & " '" & CDate(defvalue.Trim()).ToString("yyyyMMdd", CultureInfo.InvariantCulture) & "'"
                            End If

                        Case Else

                            ' Other types use sqlLiteral, e.g. importe, ">", 10.5 gives importe >
                            ' 10.5, and importe, ">", abc gives importe > 'abc'.
                            filterSring &= dbFieldName.ToString().Trim() & " " & _
                                            [operator].ToString().Trim() & " " & sqlLiteral(defvalue.ToString().Trim())


                    End Select

                End If

                Return filterSring

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEFILTERS.generateFilterString(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        ''' <summary>
        ''' Devuelve el valor como número literal o, si no es numérico, como cadena entre comillas.
        ''' </summary>
        Private Shared Function sqlLiteral(ByVal value As String) As String
            Dim number As Decimal
            ' Parsing uses the invariant culture with NumberStyles.Float, which allows a sign, a
            ' decimal point and an exponent but no thousands separators, so "1,000" is quoted
            ' while "1e3" passes as a number.
            If Decimal.TryParse(value, NumberStyles.Float, CultureInfo.InvariantCulture, number) Then
                ' The original text is returned unchanged rather than the parsed Decimal, so the
                ' literal keeps exactly what was typed.
                Return value
            End If
            ' Doubling single quotes keeps the value inside one quoted string literal.
            Return "'" & value.Replace("'", "''") & "'"
        End Function
        ''' <summary>
        ''' Devuelve el valor del parámetro con el formato que usa la consulta prefijada.
        ''' </summary>
        Private Shared Function variableLiteral(ByVal dr As DataRow, ByVal value As String) As String
            ' Mirrors the formatting used when dialog values replace variables, so parameter
            ' values and typed values give the same literal shape in the prefixed query.
            Select Case dr.Item("fieldbooktype").ToString().Trim().ToUpper()
                Case "TEXTO", "CLAVE"
                    ' The row's stored operator decides the LIKE form: "=" wraps the value in
                    ' percent signs, any other operator quotes it as is.
                    Return IIf(dr.Item("operator").ToString().Trim() = "=", "'%" & value.Trim().Replace("'", "''") & "%'", "'" & value.Trim().Replace("'", "''") & "'")
                Case "FECHA"
                    ' A value that is not a date in the current culture is still quoted, with its
                    ' quotes doubled, rather than dropped.
                    Return "'" & If(IsDate(value.Trim()), CDate(value.Trim()).ToString("yyyyMMdd", CultureInfo.InvariantCulture), value.Trim().Replace("'", "''")) & "'"
                Case Else
                    Return sqlLiteral(value.Trim())
            End Select
        End Function
    End Class
End Namespace
