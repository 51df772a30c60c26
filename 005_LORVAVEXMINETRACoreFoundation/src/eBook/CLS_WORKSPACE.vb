' Ties one block, its report definition and the current user's saved session into a workspace
' whose working table is rebuilt from the report's SQL. The constructor resolves the block, the
' report and, when a per-user copy of the table exists, the stored session. refresh and
' ModifyTables both ask the user for filter or prompt values, build a final SQL statement and pass
' it to ModFunciones.reconstructEnc to rebuild the table named TAB_ENC plus "_" plus the user's
' initials. They then record the report id, chain, filter summary and SQL in the session object
' and save it. Errors are shown in message boxes rather than thrown, so callers only see a False
' or Nothing result.
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace eBook
Public Class CLS_WORKSPACE
    ''' <summary>
    ''' Block key from the constructor; loadWSObjects loads anything only when it is greater than
    ''' zero, otherwise every object field stays Nothing.
    ''' </summary>
    Private m_cve_bloq As Integer
    ''' <summary>
    ''' Name of the table the workspace reads. It starts as the block's TAB_ENC and becomes the
    ''' per-user copy once that copy exists or has been rebuilt.
    ''' </summary>
    Private m_tablename As String = ""
    Private m_objBook As CLS_BLOQUE
    Private m_objReport As CLS_Reportes
    Private m_objSessWS As CLS_SESS_WS
    ''' <summary>
    ''' The three original table names below are set by LoadReportDataset and read by
    ''' CambiaTablasWS. They persist on the instance, so a name not found on a later load keeps its
    ''' earlier value.
    ''' </summary>
    Private tableName_RealOriginal As String = ""
    Private tableName_PlanOriginal As String = ""
    Private tableName_HistOriginal As String = ""

    ''' <summary>
    ''' Loading happens during construction, so a failure only shows a message and still yields an
    ''' object whose Book, objReport and objSessWS may be Nothing.
    ''' </summary>
    Sub New(ByVal cve_bloq As Integer)
        m_cve_bloq = cve_bloq
        loadWSObjects()
    End Sub

    Public Property TableName() As String
        Get
            Return m_tablename
        End Get
        Set(value As String)
            m_tablename = value
        End Set
    End Property

    ''' <summary>
    ''' Holds Nothing when the key was not positive or loading failed, so getBookNamePHR_EF, refresh
    ''' and ModifyTables depend on it being set.
    ''' </summary>
    Public ReadOnly Property Book() As CLS_BLOQUE
        Get
            Return m_objBook
        End Get
    End Property

    Public ReadOnly Property objReport() As CLS_Reportes
        Get
            Return m_objReport
        End Get
    End Property

    Public ReadOnly Property objSessWS() As CLS_SESS_WS
        Get
            Return m_objSessWS
        End Get
    End Property

    ''' <summary>
    ''' Resolves block, then report, then per-user table, then session, each step depending on the
    ''' one before it.
    ''' </summary>
    Private Sub loadWSObjects()
        Try
            If m_cve_bloq > 0 Then
                'Buscando si existe en BKO_Bloques
                m_objBook = New CLS_BLOQUE(m_cve_bloq)
                ' The shared table is the default. It is replaced below only if a copy suffixed
                ' with the user's initials already exists.
                m_tablename = m_objBook.TAB_ENC

                m_objReport = CLS_Reportes.findByWS(m_cve_bloq)

                'Buscando si existe la tabla personalizada para el usario
                If ModFunciones.chkifTableExists(m_objBook.TAB_ENC & "_" & PROCNASA.GLOBAL.gUsuario.Iniciales) Then
                    m_tablename = m_objBook.TAB_ENC & "_" & PROCNASA.GLOBAL.gUsuario.Iniciales

                    If Not (m_objReport Is Nothing) Then
                        ' A saved session is looked up only when the per-user table exists and a
                        ' report was found. Otherwise refresh and ModifyTables create a new
                        ' session object when they save.
                        m_objSessWS = CLS_SESS_WS.Find(m_objReport.Id)

                        If Not (m_objSessWS Is Nothing) Then
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_WORKSPACE.loadWSObjects(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns an empty DataTable carrying only the column schema of the current table, or Nothing
    ''' when the name is empty, the table is missing or the query fails.
    ''' </summary>
    Public Function getTableStruct() As DataTable
        Dim dt As DataTable = Nothing
        Try
            If (Not m_tablename = String.Empty) Then
                If (ModFunciones.chkifTableExists(m_tablename)) Then
                    ' The condition 1 > 2 is never true, so no rows come back and only the column
                    ' definitions are fetched.
                    Dim strQuery As String = "select * from " & m_tablename & " where 1 > 2;"
                    dt = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(strQuery, PROCNASA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_WORKSPACE.getTableStruct(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Re-runs the report query with fresh filter values. It returns True when the user cancels the
    ''' filter dialog or the session is saved, and False on a missing report, a failed rebuild or an
    ''' error. A save returning 0 or less ends the function with the Boolean default False.
    ''' </summary>
    Public Function refresh() As Boolean
        Dim filters As String = ""
        Try
            If (m_objReport Is Nothing) Then
                MessageBox.Show("No tengo la información del query de está área de trabajo.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            Dim sqlstatement As String = m_objReport.SentenciaSql

            Dim dtvariables As DataTable = m_objReport.dtVariables()

            ' With no report variables the stored SQL is used as is and no dialog is shown.
            If Not (dtvariables Is Nothing) AndAlso (dtvariables.Rows.Count > 0) Then
                Dim frm_filters As New frmFiltros(dtvariables)
                frm_filters.ShowDialog()
                If frm_filters.SeleccionOK Then
                    ' Doubled single quotes in the stored statement are collapsed before
                    ' substitution. replaceFilterLiteral then doubles quotes again only inside the
                    ' values it inserts.
                    sqlstatement = Replace(sqlstatement, "''", "'")
                    ' Every control on the panel is cast to CTRL_SELFILTRO. Any other control type
                    ' makes the cast throw, and the catch block reports the error and returns
                    ' False.
                    For Each controlFiltro As CTRL_SELFILTRO In frm_filters.pnlAreaTrabajo.Controls
                        If (controlFiltro.tipoCampo = "FECHA" OrElse controlFiltro.tipoCampo = "DATETIME") Then
                            ' Dates are written as yyyyMMdd with the invariant culture, so the SQL
                            ' text does not depend on the machine's regional settings. The summary
                            ' below uses the short local date instead.
                            sqlstatement = replaceFilterLiteral(sqlstatement, controlFiltro.nomFiltro.Trim.ToUpper, controlFiltro.dtpFiltro.Value.ToString("yyyyMMdd", Globalization.CultureInfo.InvariantCulture))
                            ' The summary joins entries of the form "field operator value" with
                            ' "|", for example "CLAVE = 10|NOMBRE LIKE A"; it is only stored in
                            ' the session, not executed.
                            filters &= IIf(filters = "", controlFiltro.txtNomCampo.Text.Trim & " " & controlFiltro.cboCompara.Text.Trim & " " & controlFiltro.dtpFiltro.Value.ToShortDateString, "|" & controlFiltro.txtNomCampo.Text.Trim & " " & controlFiltro.cboCompara.Text.Trim & " " & controlFiltro.dtpFiltro.Value.ToShortDateString)
                        ElseIf (controlFiltro.tipoCampo = "CLAVE" OrElse controlFiltro.tipoCampo = "TEXTO") Then
                            sqlstatement = replaceFilterLiteral(sqlstatement, controlFiltro.nomFiltro.Trim.ToUpper, controlFiltro.txtFiltro.Text.Trim)
                            filters &= IIf(filters = "", controlFiltro.txtNomCampo.Text.Trim & " " & controlFiltro.cboCompara.Text.Trim & " " & controlFiltro.txtFiltro.Text.Trim, "|" & controlFiltro.txtNomCampo.Text.Trim & " " & controlFiltro.cboCompara.Text.Trim & " " & controlFiltro.txtFiltro.Text.Trim)
                        Else
                            sqlstatement = replaceFilterLiteral(sqlstatement, controlFiltro.nomFiltro.Trim.ToUpper, controlFiltro.txtFiltro.Text.Trim)
                            filters &= IIf(filters = "", controlFiltro.txtNomCampo.Text.Trim & " " & controlFiltro.cboCompara.Text.Trim & " " & controlFiltro.txtFiltro.Text.Trim, "|" & controlFiltro.txtNomCampo.Text.Trim & " " & controlFiltro.cboCompara.Text.Trim & " " & controlFiltro.txtFiltro.Text.Trim)
                        End If
                    Next
                Else
                    Return True
                End If

            End If

            ' The per-user table is rebuilt first. Only if that succeeds is the shared TAB_ENC
            ' table rebuilt with the same SQL, and that second result is ignored.
            If ModFunciones.reconstructEnc(sqlstatement, m_objBook.TAB_ENC & "_" & PROCNASA.GLOBAL.gUsuario.Iniciales, m_objBook) Then
                'reconstruye la tabla

                'reconstruye la tabla original

                ModFunciones.reconstructEnc(sqlstatement, m_objBook.TAB_ENC, m_objBook)

                ' From here on the workspace reads the per-user copy.
                m_tablename = m_objBook.TAB_ENC & "_" & PROCNASA.GLOBAL.gUsuario.Iniciales

                'verificando si tiene guardado el ws objsessws
                If (m_objSessWS Is Nothing) Then
                    m_objSessWS = New CLS_SESS_WS
                End If
                ' An existing session is updated in place, so its other properties keep their
                ' earlier values.
                With m_objSessWS
                    .WSReport_Id = m_objReport.Id
                    .Chain = m_objReport.Cadena
                    .FilterSelection = filters
                    .SqlStatement = sqlstatement

                    If .Save > 0 Then
                        Return True
                    End If
                End With

            Else
                MessageBox.Show("Ocurrió un problema por lo cual no fue posible actualizar la tabla del WS.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_WORKSPACE.refresh(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Function replaceFilterLiteral(ByVal sql As String, ByVal placeholder As String, ByVal value As String) As String
        Dim literal As String = "'" & value.Replace("'", "''") & "'"
        sql = Replace(sql, "'" & placeholder & "'", literal)
        Return Replace(sql, placeholder, literal)
    End Function

    ''' <summary>
    ''' Same as the full overload with no session id, so the prompt form gets no SessionId.
    ''' </summary>
    Public Function ModifyTables(ByVal CtrlBookInfo As CTRL_REPORTBOOKSINFO) As Boolean
        Return ModifyTables(CtrlBookInfo, Nothing)
    End Function

    ''' <summary>
    ''' Shows the report's prompt and filter form, optionally retargets the query with arg1 and
    ''' arg2, and rebuilds only the per-user table. It returns True only when the session save
    ''' returns more than 0. A missing report, a cancelled dialog or a failed save all end with the
    ''' Boolean default False.
    ''' </summary>
    Public Function ModifyTables(ByVal CtrlBookInfo As CTRL_REPORTBOOKSINFO, ByVal SessionId As String, Optional arg1 As String = "", Optional arg2 As String = "") As Boolean
        Dim filters As String = ""
        Try
            If Not (m_objReport Is Nothing) Then

                Dim frm_PromptsYFilters As New frmInputReportQuestions(m_objReport, m_objReport.dtVariables)
                frm_PromptsYFilters.CTRL_PNLBOOKINFO = CtrlBookInfo
                ' The id is passed to the form only when it is a positive number; empty,
                ' non-numeric or zero values leave the form's SessionId untouched.
                If SessionId IsNot Nothing AndAlso (Not SessionId.Trim = String.Empty) AndAlso IsNumeric(SessionId) AndAlso CInt(SessionId) > 0 Then
                    frm_PromptsYFilters.SessionId = SessionId
                End If

                frm_PromptsYFilters.arg1 = arg1
                frm_PromptsYFilters.arg2 = arg2

                frm_PromptsYFilters.ShowDialog()
                If frm_PromptsYFilters.SELECCIONOK Then
                    If Not (frm_PromptsYFilters.CTRL_FILTERS Is Nothing) Then

                        ' Unlike refresh, the filter values are not substituted here, because the
                        ' form supplies the finished query in REPORTQUERY. The loop only builds
                        ' the "|"-separated summary that is saved in the session.
                        For Each controlFiltro As CTRL_SELFILTRO In frm_PromptsYFilters.CTRL_FILTERS.pnlAreaTrabajo.Controls
                            If (controlFiltro.tipoCampo = "FECHA" OrElse controlFiltro.tipoCampo = "DATETIME") Then
                                filters &= IIf(filters = "", controlFiltro.txtNomCampo.Text.Trim & " " & controlFiltro.cboCompara.Text.Trim & " " & controlFiltro.dtpFiltro.Value.ToShortDateString, "|" & controlFiltro.txtNomCampo.Text.Trim & " " & controlFiltro.cboCompara.Text.Trim & " " & controlFiltro.dtpFiltro.Value.ToShortDateString)
                            ElseIf (controlFiltro.tipoCampo = "CLAVE" OrElse controlFiltro.tipoCampo = "TEXTO") Then
                                filters &= IIf(filters = "", controlFiltro.txtNomCampo.Text.Trim & " " & controlFiltro.cboCompara.Text.Trim & " " & controlFiltro.txtFiltro.Text.Trim, "|" & controlFiltro.txtNomCampo.Text.Trim & " " & controlFiltro.cboCompara.Text.Trim & " " & controlFiltro.txtFiltro.Text.Trim)
                            Else
                                filters &= IIf(filters = "", controlFiltro.txtNomCampo.Text.Trim & " " & controlFiltro.cboCompara.Text.Trim & " " & controlFiltro.txtFiltro.Text.Trim, "|" & controlFiltro.txtNomCampo.Text.Trim & " " & controlFiltro.cboCompara.Text.Trim & " " & controlFiltro.txtFiltro.Text.Trim)
                            End If
                        Next
                    End If

                    Dim reportQuery As String = frm_PromptsYFilters.REPORTQUERY

                    ' Nothing means a table lookup failed and a message has already been shown, so
                    ' the rebuild is skipped. With either argument empty, the query comes back
                    ' unchanged.
                    Dim queryWS As String = CambiaTablasWS(reportQuery, m_objReport.Cadena, arg1, arg2)
                    If queryWS Is Nothing Then Return False
                    frm_PromptsYFilters.REPORTQUERY = queryWS


                    ' Only the per-user table is rebuilt here. refresh also rebuilds the shared
                    ' table.
                    If ModFunciones.reconstructEnc(frm_PromptsYFilters.REPORTQUERY, m_objBook.TAB_ENC & "_" & PROCNASA.GLOBAL.gUsuario.Iniciales, m_objBook) Then

                        m_tablename = m_objBook.TAB_ENC & "_" & PROCNASA.GLOBAL.gUsuario.Iniciales

                        'verificando si tiene guardado el ws objsessws 04/12/2020
                        If (m_objSessWS Is Nothing) Then
                            m_objSessWS = New CLS_SESS_WS
                        End If
                        With m_objSessWS
                            .WSReport_Id = m_objReport.Id
                            .Chain = m_objReport.Cadena
                            .FilterSelection = filters
                            .ActualPrompts = frm_PromptsYFilters.CTRL_PNLBOOKPROMPTS.PROMPTSSELECTED
                            ' The saved statement is the retargeted query, trimmed, so the session
                            ' reflects the tables actually used.
                            .SqlStatement = frm_PromptsYFilters.REPORTQUERY.Trim

                            If .Save > 0 Then
                                Return True
                            Else
                                MessageBox.Show("Ocurrió un problema por lo cual no pudo guardarse la información del WorkSpace de sesión.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        End With
                    Else
                        MessageBox.Show("No fue posible crear el área de trabajo específico para este usuario.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False

                    End If
                End If

            Else
                MessageBox.Show("No tengo la información del query de está área de trabajo.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_WORKSPACE.ModifyTables(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Swaps the report's original real, plan and historical tables for the blocks belonging to the
    ''' company and year given in arg1 and arg2. Any lookup failure returns Nothing, and a
    ''' non-numeric arg2 makes CInt throw into the catch, which also returns Nothing.
    ''' </summary>
    Private Function CambiaTablasWS(ByVal REPORTQUERY As String, ByVal REPORTCADENA As String, ByVal arg1 As String, ByVal arg2 As String) As String
        Dim strRetorno As String = Nothing
        Dim reportQueryRetorno = ""
        reportQueryRetorno = REPORTQUERY

        If (Not String.IsNullOrEmpty(arg1)) AndAlso (Not String.IsNullOrEmpty(arg2)) Then
            Dim objBloque As New CLS_BLOQUE
            Dim id As Integer = 0

            Try
                'OBTENER LOS NOMBRES DE LAS TABLAS ORIGINALES
                If Not LoadReportDataset(REPORTCADENA) Then Return Nothing

                'OBTIENE EL NOMBRE DE LA TABLA REAL PARA ESA EMPRESA Y EJERCICIO
                Dim tablaReal As String = getBookNamePHR_EF("R", arg1, CInt(arg2))
                If (Not String.IsNullOrEmpty(tablaReal)) Then
                    ' The block named by the built name must exist, with an id greater than zero,
                    ' or the whole swap is abandoned.
                    id = objBloque.GetBloquebyNombre(tablaReal)
                    objBloque = New CLS_BLOQUE(id)
                    If id <= 0 OrElse objBloque Is Nothing Then
                        MessageBox.Show("Book de Información Real:[" & tablaReal & "]; no existe, favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return Nothing
                    End If

                    ' The original name is upper-cased and Replace compares case-sensitively, so
                    ' only upper-case occurrences in the query are swapped.
                    reportQueryRetorno = Replace(reportQueryRetorno, tableName_RealOriginal.ToString().ToUpper(), objBloque.TAB_ENC)

                Else
                    MessageBox.Show("CambiaTablasWS: Book de Información Real error al formar nombre.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return Nothing

                End If

                'OBTIENE EL NOMBRE DE LA TABLA PLAN PARA ESA EMPRESA Y EJERCICIO
                Dim tablaPlan As String = getBookNamePHR_EF("P", arg1, CInt(arg2))
                If (Not String.IsNullOrEmpty(tablaPlan)) Then
                    id = objBloque.GetBloquebyNombre(tablaPlan)
                    objBloque = New CLS_BLOQUE(id)
                    If id <= 0 OrElse objBloque Is Nothing Then
                        MessageBox.Show("Book de Información Plan:[" & tablaPlan & "]; no existe, favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return Nothing
                    End If

                    reportQueryRetorno = Replace(reportQueryRetorno, tableName_PlanOriginal.ToString().ToUpper(), objBloque.TAB_ENC)
                Else
                    MessageBox.Show("CambiaTablasWS: Book de Información Plan error al formar nombre.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return Nothing

                End If

                'OBTIENE EL NOMBRE DE LA TABLA HISTÓRICA PARA ESA EMPRESA Y EJERCICIO
                Dim tablaHist As String = getBookNamePHR_EF("H", arg1, CInt(arg2))
                If (Not String.IsNullOrEmpty(tablaHist)) Then
                    id = objBloque.GetBloquebyNombre(tablaHist)
                    objBloque = New CLS_BLOQUE(id)
                    If id <= 0 OrElse objBloque Is Nothing Then
                        MessageBox.Show("Book de Información Hist:[" & tablaHist & "]; no existe, favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return Nothing
                    End If

                    reportQueryRetorno = Replace(reportQueryRetorno, tableName_HistOriginal.ToString().ToUpper(), objBloque.TAB_ENC)
                Else
                    MessageBox.Show("CambiaTablasWS: Book de Información Hist error al formar nombre.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return Nothing

                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_WORKSPACE.CambiaTablasWS(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End Try
        End If

        strRetorno = reportQueryRetorno
        Return strRetorno
    End Function


    ''' <summary>
    ''' Builds a block name from the codNumPlantilla value read from the BackOffice_Config block,
    ''' the type letter, three spaces, the company key and the year. Example: template X, type P,
    ''' company 01, year 2021 gives "XP   012021". It returns an empty string when no template is
    ''' found or an error occurs.
    ''' </summary>
    Private Function getBookNamePHR_EF(ByVal TipoInfo As String, ByVal CveEmpresa As String, ByVal AnioProceso As Integer) As String
        Dim retorno As String = ""
        Dim strCodNumPlantilla As String = ""

        Try
            'LEER LA PLANTILLA DESDE BACK OFFICE CONFIG
            Dim objBloque As CLS_BLOQUE
            ' Book must already be loaded. If it is Nothing, this call throws, the message is
            ' shown and the template stays empty.
            Dim nBloq As Integer = Book.GetBloquebyNombre("BackOffice_Config")
            objBloque = New CLS_BLOQUE(nBloq)

            Dim strWhere As String = ""
            Dim dat_Table As DataTable = Nothing

            'LEER DESDE BKO_CONFIG
            strWhere = "SELECT codNumPlantilla FROM " & objBloque.TAB_ENC
            strWhere = strWhere & " WHERE num_Doc > 0"
            dat_Table = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(strWhere, PROCNASA.GLOBAL.CONFIG.CONN_STRING_BOOK)
            If Not (dat_Table Is Nothing) Then
                If dat_Table.Rows.Count > 0 Then
                    ' Only the first row with num_Doc > 0 supplies the template.
                    strCodNumPlantilla = dat_Table(0)("codNumPlantilla").ToString.Trim

                End If

            End If

        Catch ex As Exception
            MessageBox.Show("getBookNamePHR_EF: " & ex.Message)

        End Try

        If (strCodNumPlantilla.ToString.Trim = "") Then

        Else
            Try
                retorno = ""
                Dim strRetorno As String = ""

                strRetorno = strCodNumPlantilla
                strRetorno &= TipoInfo & "   "
                strRetorno &= CveEmpresa
                strRetorno &= AnioProceso.ToString.Trim
                retorno = strRetorno.ToString()

                retorno = retorno

            Catch ex As Exception
                MessageBox.Show("getBookNamePHR_EF: " & ex.Message)
                Return retorno
            End Try

        End If

        Return retorno
    End Function

    ''' <summary>
    ''' Turns the report's configuration string into a DataSet through a temporary XML file and
    ''' records which complementary blocks are real, plan or historical. On an exception it shows
    ''' the message and returns the Boolean default False, which makes CambiaTablasWS give up.
    ''' </summary>
    Private Function LoadReportDataset(ByVal ConfigurationString As String) As Boolean
        Try
            Dim path As String
            path = System.IO.Path.Combine(Environment.CurrentDirectory, "Temp")

            If Not System.IO.Directory.Exists(path) Then
                System.IO.Directory.CreateDirectory(path)
            End If

            ' A fixed file name under Temp in the current directory is deleted before writing and
            ' again after reading, so each call starts from a fresh file.
            Dim PathXmlFile As String = System.IO.Path.Combine(path, String.Format("{0}.xml", "xmlWsPaso"))

            If (System.IO.File.Exists(PathXmlFile)) Then
                System.IO.File.Delete(PathXmlFile)
            End If

            CLS_Xml.WriteXMLString(PathXmlFile, ConfigurationString)

            Dim dsPaso As New DataSet

            dsPaso.ReadXml(PathXmlFile)

            If (Not dsPaso Is Nothing) Then
                If (Not dsPaso.Tables("General") Is Nothing AndAlso dsPaso.Tables("General").Rows.Count > 0) Then
                    Dim dr As DataRow = dsPaso.Tables("General").Rows(0)

                    Dim masterBookIdPaso As String = dr("MasterBookId").ToString.Trim

                End If

                If (Not dsPaso.Tables("ComplementaryBooks") Is Nothing AndAlso dsPaso.Tables("ComplementaryBooks").Rows.Count > 0) Then
                    ' Each BookId must convert to an integer, or CInt throws and the load fails.
                    For Each filadt As DataRow In dsPaso.Tables("ComplementaryBooks").Rows
                        Dim complementaryBookIdPaso As String = filadt("BookId").ToString.Trim

                        Dim objCompBloq As New CLS_BLOQUE(CInt(complementaryBookIdPaso))
                        Dim cadenaPaso As String = objCompBloq.DES_BLOQ
                        Dim tipoBloq As String = ""

                        ' The type letter sits at position 4 of a 13-character description or
                        ' position 3 of a 12-character one; Mid is 1-based. Example: a
                        ' 13-character "ABCR…" gives R. Other lengths give no letter, and no field
                        ' is set.
                        If cadenaPaso.ToString.Trim.Length = 13 Then
                            tipoBloq = Mid(cadenaPaso, 4, 1)
                        ElseIf cadenaPaso.ToString.Trim.Length = 12 Then
                            tipoBloq = Mid(cadenaPaso, 3, 1)
                        End If


                        ' Letters other than R, P or H are ignored. If two books share a letter,
                        ' the later row wins.
                        Select Case tipoBloq
                            Case "R"
                                tableName_RealOriginal = objCompBloq.TAB_ENC

                            Case "P"
                                tableName_PlanOriginal = objCompBloq.TAB_ENC

                            Case "H"
                                tableName_HistOriginal = objCompBloq.TAB_ENC

                        End Select
                    Next

                End If

            End If

            System.IO.File.Delete(PathXmlFile)

            Return True

        Catch ex As Exception
            MessageBox.Show("LoadReportDataset: " & ex.Message)

        End Try

    End Function
End Class
End Namespace
