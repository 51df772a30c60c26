' Handlers for an eBook form whose runtime type name is xEBC110014. combinadatosfront looks up the
' names of one or two table keys in F_TABCONFENC and writes them into the header field descves.
' insertinfdes82 saves six form fields as one row, updating an existing row or inserting a new one
' keyed by document number. GetParameters, with GetCleanList, and GetParametersLists split a
' parameter string into bracketed fields, ampersand-prefixed environment variables and plain
' constants. The handlers and GetParameters/GetCleanList show errors in a message box;
' GetParametersLists rethrows them.
Imports CFSCaptureControl.CFSCaptureLibrary
Imports CFSCaptureControl.DocumentAnnotationPanel
Imports CFSCaptureControl.LookupControl
Imports LORVAVEX.MINETRA.xDocumentViewer.xBookData
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.BusinessLayer
Imports System.Text
Imports System.Data.SqlClient
Partial Public Class BookEventHandlers


    ''' <summary>
    ''' combindatos
    ''' </summary>
    Public Shared Function combinadatosfront(eBookForm As Object, InParameters As String, OutParameters As String, ConnectionString As String) As Boolean
        Try
            If Not eBookForm Is Nothing Then
                ' eBookForm is typed Object, so every member access below is late-bound and fails
                ' at run time, into the Catch, if the form lacks that member.
                If eBookForm.GetType().Name = "xEBC110014" Then
                    Dim campoCV2 = eBookForm.objDocumentUI.GetFieldValue("defcves2").ToString().Trim()
                    ' A filled defcves2 means two keys are resolved and joined as "name1 + name2",
                    ' e.g. "Ventas" and "Costos" give "Ventas + Costos"; otherwise only defcves is
                    ' used.
                    If campoCV2 <> "" Then
                        Dim campoCV = eBookForm.objDocumentUI.GetFieldValue("defcves").ToString().Trim()
                        campoCV2 = eBookForm.objDocumentUI.GetFieldValue("defcves2").ToString().Trim()
                        Dim Tabla = eBookForm.BookDataset.dtEnc.Rows(0).ItemArray(2).ToString()
                        ' Doubling single quotes keeps a key containing an apostrophe inside the
                        ' SQL string literal.
                        Dim sql = String.Format("select NUM_DOC from F_TABCONFENC where cvetab ='{0}'", campoCV.Replace("'", "''"))
                        ' If the helper returns Nothing because no row matches, CType yields 0,
                        ' and the name query below then searches for NUM_DOC '0'.
                        Dim numver = CType(SqlHelper.ExecuteScalar(sql, ConnectionString), Integer)
                        sql = String.Format("select NUM_DOC from F_TABCONFENC where cvetab ='{0}'", campoCV2.Replace("'", "''"))
                        Dim numver2 = CType(SqlHelper.ExecuteScalar(sql, ConnectionString), Integer)
                        sql = String.Format("select nomtab from F_TABCONFENC where cvetab = '{0}' and NUM_DOC = '{1}'", campoCV.Replace("'", "''"), numver)
                        ' If no name row exists and the helper returns Nothing, ToString throws,
                        ' and the error ends in the message box.
                        Dim deseccion1 = SqlHelper.ExecuteScalar(sql, ConnectionString).ToString()
                        sql = String.Format("select nomtab from F_TABCONFENC where cvetab = '{0}' and NUM_DOC = '{1}'", campoCV2.Replace("'", "''"), numver2)
                        Dim deseccion2 = SqlHelper.ExecuteScalar(sql, ConnectionString).ToString()
                        Dim descsec = deseccion1 + " + " + deseccion2
                        eBookForm.objDocumentUI.WriteinHeaderField("descves", descsec)

                    Else

                        Dim campoCV = eBookForm.objDocumentUI.GetFieldValue("defcves").ToString().Trim()
                        Dim Tabla = eBookForm.BookDataset.dtEnc.Rows(0).ItemArray(2).ToString()
                        Dim sql = String.Format("select NUM_DOC from F_TABCONFENC where cvetab ='{0}'", campoCV.Replace("'", "''"))
                        Dim numver = CType(SqlHelper.ExecuteScalar(sql, ConnectionString), Integer)
                        sql = String.Format("select nomtab from F_TABCONFENC where cvetab = '{0}' and NUM_DOC = '{1}'", campoCV.Replace("'", "''"), numver)
                        Dim deseccion = SqlHelper.ExecuteScalar(sql, ConnectionString).ToString()
                        eBookForm.objDocumentUI.WriteinHeaderField("descves", deseccion)

                    End If
                End If


            End If
        Catch ex As Exception
            ' No Return is reached on any path, so the Boolean result is always the default False.
            MessageBox.Show(String.Format("combindatos: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Function


    Public Shared Function insertinfdes82(eBookForm As Object, InParameters As String, ConnectionString As String) As Boolean
        Try
            If Not eBookForm Is Nothing Then
                If eBookForm.GetType().Name = "xEBC110014" Then
                    Dim NumDoc As Integer
                    ' The document number is read from the control's ToString text starting at
                    ' character 36 (Mid is 1-based); Mid returns "" when the text is shorter, and
                    ' a blank tail falls back to the highest num_doc in F_TAB_DESCENC.
                    Dim text As String = eBookForm.objDocumentUI.NumDocTextBox.ToString()
                    If Mid(text, 36).Trim() = "" Then
                        NumDoc = SqlHelper.ExecuteScalar("select MAX(num_doc) from F_TAB_DESCENC", ConnectionString)
                    Else
                        ' A non-numeric tail makes Convert.ToInt32 throw, which is reported by the
                        ' message box below.
                        NumDoc = Convert.ToInt32(Mid(text, 36).Trim())
                    End If
                    ' text now holds the resolved number, e.g. a tail of " 125" gives NumDoc 125
                    ' and text "125", which the SQL below converts back to an integer.
                    text = NumDoc
                    Dim cve_sm = eBookForm.objDocumentUI.GetFieldValue("cve_sm81").ToString().Trim()
                    Dim cve_cta = eBookForm.objDocumentUI.GetFieldValue("cve_cta81").ToString().Trim()
                    Dim ctades = eBookForm.objDocumentUI.GetFieldValue("ctades81").ToString().Trim()
                    Dim sm_nm = eBookForm.objDocumentUI.GetFieldValue("sm_nm81").ToString().Trim()
                    Dim estatu = eBookForm.objDocumentUI.GetFieldValue("estatu81").ToString().Trim()
                    Dim desc = eBookForm.objDocumentUI.GetFieldValue("desc__81").ToString().Trim()
                    ' The leading and trailing % match INFDES82 anywhere in TAB_ENC; the first
                    ' returned row supplies CVE_BLOQ.
                    Dim sql = String.Format("select CVE_BLOQ from dbMaestra where TAB_ENC like '%INFDES82%'")
                    Dim CVE_BLOQ As Integer = CType(SqlHelper.ExecuteScalar(sql.ToString(), ConnectionString), Integer)
                    Dim _usuario As String = LORVAVEX.EVRERA.GLOBAL.gUsuario.Login
                    Dim sqlBuilder As New StringBuilder("")
                    ' One batch: if InParameters names a table that already has this NUM_DOC, that
                    ' row is updated, else a row is inserted into F_INFDES82ENC. InParameters is
                    ' used verbatim as a table name, the numbers are formatted in, and the form
                    ' values are passed as parameters.
                    sqlBuilder.AppendFormat("if exists(select * from {0} where NUM_DOC = {1})", InParameters, Convert.ToInt32(text))
                    ' FHA_CAMBIO is set from the server clock with getdate() on both the update
                    ' and the insert path.
                    sqlBuilder.AppendFormat(" update {0} set CVE_BLOQ={1},NUM_DOC={2},USUARIO=@usuario,cve_sm82=@cve_sm, FHA_CAMBIO = getdate()", InParameters, CVE_BLOQ, Convert.ToInt32(text))
                    sqlBuilder.AppendFormat(",cve_cta82=@cve_cta,ctades82=@ctades,sm_nm82=@sm_nm,estatu82=@estatu,desc__82=@desc where NUM_DOC = {0}", Convert.ToInt32(text))
                    sqlBuilder.Append(" else ")
                    sqlBuilder.Append("insert Into F_INFDES82ENC(CVE_BLOQ,NUM_DOC,USUARIO,cve_sm82,cve_cta82,ctades82,sm_nm82,estatu82,desc__82,FHA_CAMBIO)")
                    sqlBuilder.AppendFormat(" values({0},{1},@usuario,@cve_sm,@cve_cta,@ctades,@sm_nm,@estatu,@desc,getdate())", CVE_BLOQ, Convert.ToInt32(text))
                    Using cn As New SqlConnection(ConnectionString)
                        Using cmd As New SqlCommand(sqlBuilder.ToString(), cn)
                            ' The user recorded is the login held in the global gUsuario object.
                            cmd.Parameters.AddWithValue("@usuario", _usuario)
                            cmd.Parameters.AddWithValue("@cve_sm", cve_sm)
                            cmd.Parameters.AddWithValue("@cve_cta", cve_cta)
                            cmd.Parameters.AddWithValue("@ctades", ctades)
                            cmd.Parameters.AddWithValue("@sm_nm", sm_nm)
                            cmd.Parameters.AddWithValue("@estatu", estatu)
                            cmd.Parameters.AddWithValue("@desc", desc)
                            cn.Open()
                            ' ExecuteScalar only runs the batch; its return value is not read.
                            cmd.ExecuteScalar()
                        End Using
                    End Using
                End If
            End If

        Catch ex As Exception
            ' Like combinadatosfront, this returns the default False in every case.
            MessageBox.Show(String.Format("combindatos: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Function
    Private Shared Function GetParameters(Parameters As String) As Hashtable
        Try
            Dim wText As String = Parameters
            ' Splitting on single spaces turns consecutive spaces into empty words, which land in
            ' the constants list and are dropped by GetCleanList.
            Dim wParts As String() = wText.Split(New Char() {" "c})
            Dim wListaCampos As New List(Of String)()
            Dim wListaConstantes As New List(Of String)()
            Dim wListaVariablesEntorno As New List(Of String)()
            Dim wLista As New Hashtable()

            For Each wWord As String In wParts
                ' A word can be both a field and a variable when it contains both "[" and "&". For
                ' example, "[CTA] 10 &USR" yields Campos "CTA", Constantes "10" and Variable
                ' Entorno "USR".
                If wWord.Contains("[") Then wListaCampos.Add(wWord)
                If Not wWord.Contains("[") AndAlso Not wWord.Contains("&") Then wListaConstantes.Add(wWord)
                If wWord.Contains("&") Then wListaVariablesEntorno.Add(wWord)
            Next

            ' Each kind goes under one fixed Hashtable key, which keeps the first field, constant
            ' or variable of its kind.
            wLista = GetCleanList(wListaCampos, wListaVariablesEntorno, wListaConstantes)

            Return wLista
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' Reached only after an exception, so callers must handle a Nothing result.
        Return Nothing
    End Function

    Private Shared Function GetCleanList(Campos As List(Of String), VariableEntorno As List(Of String), Constantes As List(Of String)) As Hashtable
        Try
            Dim wLista As New Hashtable()
            Dim Parametro As String = ""
            Dim wTamano As Integer = 0
            For Each str As String In Campos

                If str.Contains("[") Then
                    ' The first and last characters are cut, assuming the word is "[NAME]":
                    ' "[CTA]" gives "CTA", but "[CTA]," gives "CTA]". A lone "[" leaves an empty
                    ' string, so Substring(0, -1) throws and the method returns Nothing.
                    Parametro = str.Substring(1)
                    wTamano = Parametro.Length
                    Parametro = Parametro.Substring(0, wTamano - 1)
                    If Not wLista.ContainsKey("Campos") Then wLista.Add("Campos", String.Format("{0}", Parametro))
                End If
            Next
            For Each str As String In Constantes
                ' Whitespace-only words are skipped here, so the empty words from double spaces
                ' never become the constant.
                If Not str.Contains("[") AndAlso Not str.Contains("&") AndAlso Not String.IsNullOrWhiteSpace(str) Then
                    If Not wLista.ContainsKey("Constantes") Then wLista.Add("Constantes", String.Format("{0}", str))
                End If
            Next
            For Each str As String In VariableEntorno
                If str.Contains("&") Then
                    ' Only the first character is dropped, so "&USR" gives "USR".
                    Parametro = str.Substring(1)
                    If Not wLista.ContainsKey("Variable Entorno") Then wLista.Add("Variable Entorno", String.Format("{0}", Parametro))
                End If
            Next
            Return wLista
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Return Nothing
    End Function


    ''' <summary>
    ''' Returns keys F, C and E, each a List(Of String) of fields, constants and environment
    ''' variables, plus key X for leftover text. Three passes run in order, and each removes its
    ''' tokens from Parameters so the later passes do not see them.
    ''' </summary>
    Private Shared Function GetParametersLists(Parameters As String) As Hashtable
        Dim wParamsCampos As New List(Of String)()
        Dim wParamsConstantes As New List(Of String)()
        Dim ParamsVariableEntorno As New List(Of String)()
        Try
            ' Null or blank input gives Nothing rather than a table of empty lists.
            If Parameters Is Nothing OrElse String.IsNullOrEmpty(Parameters.Trim()) Then
                Return Nothing
            End If

            Dim wTemp As String = String.Empty
            Dim wBanderaEncontrada As Boolean = False
            Dim wParams As New Hashtable()
            wParams.Add("F", wParamsCampos)
            wParams.Add("C", wParamsConstantes)
            wParams.Add("E", ParamsVariableEntorno)

            ' SECCION DE CAMPOS [NOMBRECAMPO]
            For Each c As [Char] In Parameters
                Dim wLetra As String = c
                Select Case wLetra
                    Case "["
                        wBanderaEncontrada = True
                End Select

                If wBanderaEncontrada Then
                    wTemp += wLetra

                    ' AndAlso binds tighter than OrElse. A second "[" before the closing "]" or
                    ' any "&" abandons the capture, so "[ab[cd]" yields no field at all.
                    If wLetra = "[" AndAlso wTemp <> "[" OrElse wLetra = "&" Then
                        wBanderaEncontrada = False
                        wTemp = String.Empty
                    End If

                    If wLetra = "]" Then
                        wBanderaEncontrada = False
                        ' Empty brackets "[]" are not recorded.
                        If wTemp.Trim() <> "[]" Then
                            wParamsCampos.Add(wTemp)
                        End If
                        wTemp = String.Empty
                    End If
                End If
            Next

            ' An unclosed "[" at the end of the string is dropped.
            If wBanderaEncontrada Then
                wBanderaEncontrada = False
                wTemp = String.Empty
            End If

            For wCounter As Integer = 0 To wParamsCampos.Count - 1
                ' The whole "[NAME]" token is removed from every place it occurs, then the
                ' brackets are stripped. For example, "[CTA] &USR 10 ]" leaves " &USR 10 ]" and F
                ' = {"CTA"}.
                Parameters = Parameters.Replace(wParamsCampos(wCounter), String.Empty)
                wParamsCampos(wCounter) = wParamsCampos(wCounter).Replace("[", String.Empty).Replace("]", String.Empty)
            Next

            ' SECCION DE ENTORNO &ENTORNO
            For Each c As [Char] In Parameters
                Dim wLetra As String = c
                Select Case wLetra
                    Case "&"
                        wBanderaEncontrada = True
                End Select

                If wBanderaEncontrada Then
                    wTemp += wLetra
                    ' A bracket or a second "&" inside a variable abandons it.
                    If wLetra = "[" OrElse wLetra = "]" OrElse wLetra = "&" AndAlso wTemp <> "&" Then
                        wBanderaEncontrada = False
                        wTemp = String.Empty
                    End If
                    ' A space ends the variable and stays in the captured token, so "&USR " is
                    ' stored with its trailing space.
                    If wLetra = " " Then
                        wBanderaEncontrada = False
                        If wTemp.Trim() <> "&" Then
                            ParamsVariableEntorno.Add(wTemp)
                        End If
                        wTemp = String.Empty
                    End If
                End If
            Next
            If wBanderaEncontrada Then
                wBanderaEncontrada = False
                ' A variable that runs to the end of the string has no closing space, so it is
                ' stored trimmed.
                ParamsVariableEntorno.Add(wTemp.Trim())
                wTemp = String.Empty
            End If

            For wCounter As Integer = 0 To ParamsVariableEntorno.Count - 1
                ' Removing the token with its trailing space leaves " 10 ]" in the running
                ' example; only the "&" is stripped from the entry, so "USR " keeps its space.
                Parameters = Parameters.Replace(ParamsVariableEntorno(wCounter), String.Empty)
                ParamsVariableEntorno(wCounter) = ParamsVariableEntorno(wCounter).Replace("&", String.Empty)
            Next
            ' SECCION DE CONSTANTES
            Parameters = Parameters.Trim()
            Dim wParts As String() = Parameters.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            For Each wWord As String In wParts
                ' Words still holding a bracket, such as the stray "]", are not constants and stay
                ' in Parameters.
                If Not wWord.Contains("[") AndAlso Not wWord.Contains("]") AndAlso Not wWord.Contains("&") Then
                    wParamsConstantes.Add(wWord.Trim())
                End If
            Next
            For wCounter As Integer = 0 To wParamsConstantes.Count - 1
                ' Replace removes every occurrence of the constant, including inside other
                ' leftover words.
                Parameters = Parameters.Replace(wParamsConstantes(wCounter), String.Empty)
                wParamsConstantes(wCounter) = wParamsConstantes(wCounter)
            Next

            ' Whatever survives the three passes goes under key X, e.g. "]" in the running
            ' example.
            If Not String.IsNullOrEmpty(Parameters.Trim()) Then
                wParams.Add("X", Parameters.Trim())
            End If

            Return wParams
        Catch ex As Exception
            ' Only the message text is passed on, inside a new generic Exception prefixed with
            ' "GetParameters:".
            Throw New Exception(String.Format("GetParameters: {0}", ex.Message))
        End Try

    End Function


End Class
