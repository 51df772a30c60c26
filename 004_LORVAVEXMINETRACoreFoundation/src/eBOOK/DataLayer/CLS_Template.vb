' Keeps a template's field definitions and its physical data tables in step, and looks templates
' up by example. CheckRelatedBookStruct sends one T-SQL batch that gathers the template's field
' rows from dbdoc_cve02, dbdoc_grl01 and dbdoc_num03 and adds each missing column to the
' template's active table pairs. VerifyTemplateFields writes those same field rows with an
' insert-or-update script. A field saved through it therefore only reaches the tables on a later
' CheckRelatedBookStruct call. FindBy and SimpleHelp_FindBy filter dbConf_Doc on the properties of
' a probe template that differ from a freshly constructed one.
Imports LORVAVEX.EVRERA
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects


Namespace eBook.DataLayer
''' <summary>
''' Builds on CLS_CONF_DOC, whose m_cve_doc field and Cve_Doc property identify the template that
''' the scripts below act on.
''' </summary>
Public Class CLS_Template
    Inherits CLS_CONF_DOC

    ''' <summary>
    ''' The constructors pass their arguments straight to the base class, so any loading by id or
    ''' name is done there.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(TemplateId As Integer)
        MyBase.New(TemplateId)
    End Sub
    Public Sub New(TemplateName As String)
        MyBase.New(TemplateName)
    End Sub
    Public Sub New(TemplateId As Integer, ConnectionString As String)
        MyBase.New(TemplateId, ConnectionString)
    End Sub

    ''' <summary>
    ''' Uses the system connection string from [GLOBAL].CONFIG.
    ''' </summary>
    Public Function CheckRelatedBookStruct() As Integer
        Return CheckRelatedBookStruct([GLOBAL].CONFIG.SystemConnectionString)
    End Function
    ''' <summary>
    ''' Returns whatever SqlHelper.ExecuteNonQuery reports for the whole batch. The four temp tables
    ''' are created and dropped inside that batch, so nothing persists between calls.
    ''' </summary>
    Public Function CheckRelatedBookStruct(ConnString As String) As Integer
        ' The batch first loads #fields with one row per defined field, giving each source its own
        ' type tag and length. dbdoc_cve02 gives CLAVE with a fixed length of 50. dbdoc_grl01
        ' splits on f_obs: '0' is TEXTO and '2' is ARCHIVO, both with longitud; '1' is FECHA and
        ' '3' is SINO, both with 0. dbdoc_num03 gives NUMERO. m_cve_doc is concatenated into every
        ' query as a literal.
        Dim sScript As String = ""
        Try
            ' The active table pairs (estatus 'A') come from dbmaestra through dbconf_bloq. For
            ' each pair, #Nfields gets the fields found in neither table. The Modern_Spanish_CI_AS
            ' collation on both sides lets temp-table names match catalog names
            ' case-insensitively. Each new column goes to tab_enc for section 'E', otherwise to
            ' tab_det. A length over 4000 becomes nvarchar(MAX): 255 gives nvarchar(255) and 8000
            ' gives nvarchar(MAX). Only NUMERO gets a default clause. Then every type except FECHA
            ' with a non-blank default has all existing rows updated to that value.
            sScript = "declare @tab_enc varchar(50);" & vbCrLf &
                      "declare @tab_det varchar(50);" & vbCrLf &
                      "declare @fieldname nvarchar(50)" & vbCrLf &
                      "declare @fieldlength int;" & vbCrLf &
                      "declare @fieldtype nvarchar(20);" & vbCrLf &
                      "declare @sectiontype varchar(2);" & vbCrLf &
                      "declare @defvalue nvarchar(4000);" & vbCrLf &
                      "declare @query nvarchar(4000);" & vbCrLf &
                      "declare @lengthMax nvarchar(10);" & vbCrLf & vbCrLf &
                      "create table #fields(fieldname nvarchar(50), fieldlength int, fieldtype nvarchar(20), SectionType varchar(2), DefValue nvarchar(4000));" & vbCrLf &
                      "insert into #fields select nombre, 50, 'CLAVE', tipo_sec, defvalue from dbdoc_cve02 where cve_doc = " & m_cve_doc & ";" & vbCrLf &
                      "insert into #fields select nombre, longitud, 'TEXTO', tipo_sec, defvalue from dbdoc_grl01 where cve_doc = " & m_cve_doc & " and f_obs = '0';" & vbCrLf &
                      "insert into #fields select nombre, 0, 'FECHA', tipo_sec, defvalue from dbdoc_grl01 where cve_doc = " & m_cve_doc & " and f_obs = '1';" & vbCrLf &
                      "insert into #fields select nombre, longitud, 'ARCHIVO', tipo_sec, defvalue from dbdoc_grl01 where cve_doc = " & m_cve_doc & " and f_obs = '2';" & vbCrLf &
                      "insert into #fields select nombre, 0, 'SINO', tipo_sec, defvalue from dbdoc_grl01 where cve_doc = " & m_cve_doc & " and f_obs = '3';" & vbCrLf &
                      "insert into #fields select nombre, 0, 'NUMERO', tipo_sec, defvalue from dbdoc_num03 where cve_doc = " & m_cve_doc & ";" & vbCrLf & vbCrLf &
                      "create table #tables(tab_enc nvarchar(50), tab_det nvarchar(50));" & vbCrLf &
                      "create table #Nfields(fieldname nvarchar(50), fieldlength int, fieldtype nvarchar(20), SectionType varchar(2), DefValue nvarchar(4000));" & vbCrLf & vbCrLf &
                      "insert #tables" & vbCrLf &
                      "exec sp_executesql N'select m.tab_enc, m.tab_det from dbmaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.cve_doc = " & m_cve_doc & " and estatus = ''A'';'" & vbCrLf &
                      "select * from #tables" & vbCrLf & vbCrLf &
                      "declare #TablesCursor cursor local" & vbCrLf &
                      "for " & vbCrLf &
                      "select tab_enc, tab_det from #tables" & vbTab & vbCrLf &
                      "open #TablesCursor" & vbCrLf &
                      "fetch #TablesCursor" & vbCrLf &
                      "into @tab_enc, @tab_det" & vbCrLf &
                      "while @@fetch_status = 0" & vbCrLf &
                      "begin" & vbCrLf &
                      "truncate table #Nfields" & vbCrLf &
                      "set @query = N'select fieldname, fieldlength, fieldtype, sectiontype, defvalue from #fields where fieldname collate Modern_Spanish_CI_AS not in (select column_name collate Modern_Spanish_CI_AS from information_schema.columns where table_name = ''' + replace(@tab_enc, '''', '''''') + ''' or table_name = ''' + replace(@tab_det, '''', '''''') + ''');'" & vbCrLf &
                      "print @query" & vbCrLf &
                      "insert #Nfields" & vbCrLf &
                      "exec sp_executesql @query" & vbCrLf &
                      "select * from #Nfields" & vbCrLf & vbCrLf &
                      vbCrLf &
                      "declare #NewFields cursor local" & vbCrLf &
                      "for " & vbCrLf &
                      "select fieldname, fieldlength, fieldtype, sectiontype, defvalue from #Nfields" & vbTab & vbCrLf &
                      "open #NewFields" & vbCrLf &
                      "fetch #NewFields" & vbCrLf &
                      "into @fieldname, @fieldlength, @fieldtype, @sectiontype, @defvalue" & vbCrLf &
                      "while @@fetch_status = 0" & vbCrLf &
                      "begin" & vbCrLf &
                      "if @fieldlength > 4000 set @LengthMax = 'MAX' else set @LengthMax = convert(nvarchar(10), @fieldlength)" & vbCrLf &
                      "set @query = N'alter table ' + case @sectiontype when 'E' then @tab_enc else @tab_det end + ' add ' + quotename(@fieldname) + ' ' + " &
                      "case @fieldtype " &
                      "when 'CLAVE' then 'nvarchar(50) ' " &
                      "when 'TEXTO' then 'nvarchar(' +  @LengthMax +') ' " &
                      "when 'ARCHIVO' then 'nvarchar(' +  @LengthMax +') ' " &
                      "when 'FECHA' then 'datetime ' " &
                      "when 'SINO' then 'bit ' " &
                      "when 'NUMERO' then 'float ' " &
                      "end + " &
                      "case when @defvalue is not null and len(rtrim(@defvalue)) > 0 and @fieldtype <> 'CLAVE' and @fieldtype <> 'FECHA' and @fieldtype <> 'TEXTO' and @fieldtype <> 'ARCHIVO' and @fieldtype <> 'SINO' then 'default (''' + replace(@defvalue, '''', '''''') + '''); ' else '' end " & vbCrLf &
                      "print @query" & vbCrLf &
                      "exec sp_executesql @query" & vbCrLf & vbCrLf &
                      "if @defvalue is not null and len(rtrim(@defvalue)) > 0 and @fieldtype <> 'FECHA' " & vbCrLf &
                      "begin" & vbCrLf &
                      "set @query = N'update ' + case @sectiontype when 'E' then @tab_enc else @tab_det end + ' set ' + quotename(@fieldname) + ' = ''' + replace(@defvalue, '''', '''''') + '''' " & vbCrLf &
                      "print @query" & vbCrLf &
                      "exec sp_executesql @query" & vbCrLf &
                      "end" & vbCrLf &
                      "fetch #NewFields" & vbCrLf &
                      "into @fieldname, @fieldlength, @fieldtype, @sectiontype, @defvalue" & vbCrLf &
                      "End" & vbCrLf &
                      "close #NewFields" & vbCrLf &
                      "deallocate #NewFields" & vbCrLf & vbCrLf & vbCrLf &
                      "fetch #TablesCursor" & vbCrLf &
                      "into @tab_enc, @tab_det" & vbCrLf &
                      "End" & vbCrLf &
                      "close #TablesCursor" & vbCrLf &
                      "deallocate #TablesCursor" & vbCrLf & vbCrLf &
                      "drop table #tables;" & vbCrLf &
                      "drop table #Nfields;" & vbCrLf &
                      "drop table #fields;" & vbCrLf

            ' The whole script runs in a single call, so any failing ALTER or UPDATE surfaces as
            ' one exception here.
            Return SqlHelper.ExecuteNonQuery(sScript, ConnString)
        Catch ex As Exception
            ' The rethrown exception carries only the prefixed message text; the original
            ' exception is not attached as an inner exception.
            Dim sMsg = $"CLS_TEMPLATE.CheckRelatedBookStruct: {ex.Message}"
            Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try

    End Function

    ''' <summary>
    ''' Uses the system connection string from [GLOBAL].CONFIG.
    ''' </summary>
    Public Function VerifyTemplateFields(Fields As ArrayList) As Integer
        Return VerifyTemplateFields([GLOBAL].CONFIG.SystemConnectionString, Fields)
    End Function
    ''' <summary>
    ''' Builds one T-SQL script with an if-not-exists/insert/else/update block per usable field,
    ''' then runs it in one call. Elements are dispatched by exact runtime type. A
    ''' CLS_TemplateFieldInfo counts only when its trimmed, upper-cased FieldType is CLAVE; other
    ''' FieldType values add nothing. Other objects count only if their direct base type is
    ''' CLS_BaseTemplateField, so deeper subclasses are skipped. Returns 0 without touching the
    ''' database when Fields is Nothing or empty.
    ''' </summary>
    Public Function VerifyTemplateFields(ConnString As String, Fields As ArrayList) As Integer
        Dim iRtn As Integer
        Dim sInsertScript As StringBuilder
        Dim sScript As String = String.Empty
        Try
            If Fields IsNot Nothing AndAlso Fields.Count > 0 Then
                sInsertScript = New StringBuilder
                For Each field In Fields
                    Dim TemplateField As DataLayer.CLS_BaseTemplateField
                    If GetType(EntityObjects.CLS_TemplateFieldInfo).Equals(field.GetType()) Then
                        Dim Field1 = CType(field, EntityObjects.CLS_TemplateFieldInfo)
                        Select Case Field1.FieldType.Trim.ToUpper
                            Case "CLAVE"
                                Dim ObjDoc As New CLS_DOC_CVE02 With {.ConnectionString = ConnString}
                                ' The CLAVE row is keyed by the item's own TemplateId, SectionType
                                ' and FieldName, not by this template's Cve_Doc. The IF/ELSE
                                ' pairing holds only while each generated script is a single
                                ' statement or block.
                                sInsertScript.AppendLine($"if not exists(select cve_doc from dbdoc_cve02 where cve_doc = {Field1.TemplateId} and tipo_sec = '{ModFunciones.sqlEscape(Field1.SectionType)}' and nombre = '{ModFunciones.sqlEscape(Field1.FieldName)}')")
                                sInsertScript.AppendLine(ObjDoc.GetInsertScript(field))
                                sInsertScript.AppendLine("else")
                                sInsertScript.AppendLine(ObjDoc.GetUpdateScript(field))
                        End Select

                        Field1 = Nothing
                    ElseIf GetType(CLS_BaseTemplateField).Equals(field.GetType.BaseType) Then
                        TemplateField = CType(field, CLS_BaseTemplateField)
                        ' Overwrites Cve_Doc on the caller's object with this template's key. The
                        ' caller sees the change afterwards.
                        TemplateField.Cve_Doc = Cve_Doc
                        ' A field without a positive key, a non-blank name and a section type adds
                        ' nothing to the script, so it is skipped without an error.
                        If TemplateField.Cve_Doc > 0 AndAlso TemplateField.Nombre IsNot Nothing AndAlso TemplateField.Nombre.Trim <> "" AndAlso TemplateField.Tipo_Sec <> "" Then
                            If GetType(CLS_DOC_GRL01).Equals(field.GetType()) Then
                                ' The existence check matches the same three columns (cve_doc,
                                ' tipo_sec, nombre) that are passed to GetUpdateScript. Insert and
                                ' update therefore target the same row identity.
                                sInsertScript.AppendLine($"if not exists(select cve_doc from dbdoc_grl01 where cve_doc = {TemplateField.Cve_Doc} and tipo_sec = '{ModFunciones.sqlEscape(TemplateField.Tipo_Sec)}' and nombre = '{ModFunciones.sqlEscape(TemplateField.Nombre)}')")
                                sInsertScript.AppendLine(CType(field, CLS_DOC_GRL01).GetInsertScript())
                                sInsertScript.AppendLine("else")
                                sInsertScript.AppendLine(CType(field, CLS_DOC_GRL01).GetUpdateScript(TemplateField.Cve_Doc, TemplateField.Tipo_Sec, TemplateField.Nombre))
                            ElseIf GetType(CLS_Doc_Num03).Equals(field.GetType()) Then
                                sInsertScript.AppendLine($"if not exists(select cve_doc from dbdoc_num03 where cve_doc = {TemplateField.Cve_Doc} and tipo_sec = '{ModFunciones.sqlEscape(TemplateField.Tipo_Sec)}' and nombre = '{ModFunciones.sqlEscape(TemplateField.Nombre)}')")
                                sInsertScript.AppendLine(CType(field, CLS_Doc_Num03).GetInsertScript())
                                sInsertScript.AppendLine("else")
                                sInsertScript.AppendLine(CType(field, CLS_Doc_Num03).GetUpdateScript(TemplateField.Cve_Doc, TemplateField.Tipo_Sec, TemplateField.Nombre))
                            End If
                        End If
                        TemplateField = Nothing
                    End If
                Next
                ' Keeps the script text so the catch block can log it. It stays empty if the
                ' failure happens while the script is being built.
                sScript = sInsertScript.ToString

                iRtn = SqlHelper.ExecuteNonQuery(sInsertScript.ToString, ConnString)
            End If
        Catch ex As Exception
            ' On failure the full script goes into the message and into VerifyTemplateFields.txt
            ' through CLS_FileAccess. The file holds the statements that were actually sent.
            Dim sMsg = $"CLS_TEMPLATE.VerifyTemplateFields: {ex.Message}{vbCrLf}{sScript}"
            CLS_FileAccess.WriteTextFile("VerifyTemplateFields.txt", sScript)
            Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
        Return iRtn
    End Function

    ''' <summary>
    ''' Same as the two-argument overload, except byCheckaModule is forwarded to every
    ''' GetUpdateScript call. The insert scripts and the existence checks are unchanged by it.
    ''' </summary>
    Public Function VerifyTemplateFields(ConnString As String, Fields As ArrayList, byCheckaModule As Boolean) As Integer
        Dim iRtn As Integer
        Dim sInsertScript As StringBuilder
        Dim sScript As String = String.Empty
        Try
            If Fields IsNot Nothing AndAlso Fields.Count > 0 Then
                sInsertScript = New StringBuilder
                For Each field In Fields
                    Dim TemplateField As DataLayer.CLS_BaseTemplateField
                    If GetType(EntityObjects.CLS_TemplateFieldInfo).Equals(field.GetType()) Then
                        Dim Field1 = CType(field, EntityObjects.CLS_TemplateFieldInfo)
                        Select Case Field1.FieldType.Trim.ToUpper
                            Case "CLAVE"
                                Dim ObjDoc As New CLS_DOC_CVE02 With {.ConnectionString = ConnString}
                                sInsertScript.AppendLine($"if not exists(select cve_doc from dbdoc_cve02 where cve_doc = {Field1.TemplateId} and tipo_sec = '{ModFunciones.sqlEscape(Field1.SectionType)}' and nombre = '{ModFunciones.sqlEscape(Field1.FieldName)}')")
                                sInsertScript.AppendLine(ObjDoc.GetInsertScript(field))
                                sInsertScript.AppendLine("else")
                                sInsertScript.AppendLine(ObjDoc.GetUpdateScript(field, byCheckaModule))
                        End Select

                        Field1 = Nothing
                    ElseIf GetType(CLS_BaseTemplateField).Equals(field.GetType.BaseType) Then
                        TemplateField = CType(field, CLS_BaseTemplateField)
                        ' Overwrites Cve_Doc on the caller's object, as in the overload above.
                        TemplateField.Cve_Doc = Cve_Doc
                        If TemplateField.Cve_Doc > 0 AndAlso TemplateField.Nombre IsNot Nothing AndAlso TemplateField.Nombre.Trim <> "" AndAlso TemplateField.Tipo_Sec <> "" Then
                            If GetType(CLS_DOC_GRL01).Equals(field.GetType()) Then
                                sInsertScript.AppendLine($"if not exists(select cve_doc from dbdoc_grl01 where cve_doc = {TemplateField.Cve_Doc} and tipo_sec = '{ModFunciones.sqlEscape(TemplateField.Tipo_Sec)}' and nombre = '{ModFunciones.sqlEscape(TemplateField.Nombre)}')")
                                sInsertScript.AppendLine(CType(field, CLS_DOC_GRL01).GetInsertScript())
                                sInsertScript.AppendLine("else")
                                ' The flag changes only the update half of each block; whether a
                                ' row is inserted still depends on the existence check alone.
                                sInsertScript.AppendLine(CType(field, CLS_DOC_GRL01).GetUpdateScript(TemplateField.Cve_Doc, TemplateField.Tipo_Sec, TemplateField.Nombre, byCheckaModule))
                            ElseIf GetType(CLS_Doc_Num03).Equals(field.GetType()) Then
                                sInsertScript.AppendLine($"if not exists(select cve_doc from dbdoc_num03 where cve_doc = {TemplateField.Cve_Doc} and tipo_sec = '{ModFunciones.sqlEscape(TemplateField.Tipo_Sec)}' and nombre = '{ModFunciones.sqlEscape(TemplateField.Nombre)}')")
                                sInsertScript.AppendLine(CType(field, CLS_Doc_Num03).GetInsertScript())
                                sInsertScript.AppendLine("else")
                                sInsertScript.AppendLine(CType(field, CLS_Doc_Num03).GetUpdateScript(TemplateField.Cve_Doc, TemplateField.Tipo_Sec, TemplateField.Nombre, byCheckaModule))
                            End If
                        End If
                        TemplateField = Nothing
                    End If
                Next
                sScript = sInsertScript.ToString

                iRtn = SqlHelper.ExecuteNonQuery(sInsertScript.ToString, ConnString)
            End If
        Catch ex As Exception
            Dim sMsg = $"CLS_TEMPLATE.VerifyTemplateFields: {ex.Message}{vbCrLf}{sScript}"
            CLS_FileAccess.WriteTextFile("VerifyTemplateFields.txt", sScript)
            Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
        Return iRtn
    End Function
    ''' <summary>
    ''' Returns the highest Letra for the given template id. Rows are ordered by length first, then
    ''' by value, so longer values win: from A, Z, AA and AB it returns AB. It always queries
    ''' through the system connection string, whatever this instance was built with.
    ''' </summary>
    Public Function GetLastLetter(TemplateId As Integer) As String
        Try
            Dim sScipt = $"Select Top 1 Letra From dbdoc_num03 where cve_doc = {TemplateId} order by len(Letra) desc, Letra desc"
            Return SqlHelper.ExecuteScalar(sScipt, [GLOBAL].CONFIG.SystemConnectionString)
        Catch exx As Exception
            Dim sMsg = $"CLS_TEMPLATE.GetLastLetter: {exx.Message}"
            Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
    End Function

    ''' <summary>
    ''' Query by example. A default CLS_Template serves as the baseline, and each probe property
    ''' that differs from it adds an AND clause. Estatus is always added. Results are always limited
    ''' to plantillapadre = 0, so a nonzero PlantillaPadre in the probe yields no rows. Example: a
    ''' probe whose only change is Cve_Bloq = 3, with Estatus 'A', produces " where cve_bloq = 3 and
    ''' estatus = 'A' and plantillapadre = 0;". Returns Nothing when no row matches.
    ''' </summary>
    Public Shared Function FindBy(Template As CLS_Template) As CLS_Template()
        Dim Rtn As CLS_Template()
        Dim sWhere As String = ""
        Rtn = Nothing
        Try
            If Template IsNot Nothing Then
                ' The baseline's values come from the parameterless constructor, so any property
                ' left at that default is never filtered on.
                Dim ObjTemp As New CLS_Template


                If Template.Alto_Pnlenc <> ObjTemp.Alto_Pnlenc Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += "alto_pnlenc = " & Template.Alto_Pnlenc
                    Else
                        sWhere += " and alto_pnlenc = " & Template.Alto_Pnlenc
                    End If
                End If

                If Template.Common_Template <> ObjTemp.Common_Template Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += "common_template = " & Template.Common_Template
                    Else
                        sWhere += " and Common_template = " & Template.Common_Template
                    End If
                End If

                If Template.Cve_Bloq <> ObjTemp.Cve_Bloq Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += "cve_bloq = " & Template.Cve_Bloq
                    Else
                        sWhere += " and cve_bloq = " & Template.Cve_Bloq
                    End If
                End If

                If Template.Cve_Doc <> ObjTemp.Cve_Doc Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += "cve_doc = " & Template.Cve_Doc
                    Else
                        sWhere += " and cve_doc = " & Template.Cve_Doc
                    End If
                End If

                ' String properties are compared after Trim and ToUpper, so a probe differing only
                ' in case or surrounding spaces adds no filter. The value written into the clause
                ' is the untrimmed original.
                If Template.Desc_Doc.Trim.ToUpper <> ObjTemp.Desc_Doc.Trim.ToUpper Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += "desc_doc = '" & ModFunciones.sqlEscape(Template.Desc_Doc) & "'"
                    Else
                        sWhere += " and desc_doc = '" & ModFunciones.sqlEscape(Template.Desc_Doc) & "'"
                    End If
                End If

                ' Estatus is filtered unconditionally, even when it equals the baseline's value.
                If sWhere.Trim = String.Empty Then
                    sWhere += "estatus = '" & ModFunciones.sqlEscape(Template.Estatus) & "'"
                Else
                    sWhere += " and estatus = '" & ModFunciones.sqlEscape(Template.Estatus) & "'"
                End If

                If Template.PlantillaPadre <> ObjTemp.PlantillaPadre Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += "plantillapadre = " & Template.PlantillaPadre
                    Else
                        sWhere += " and plantillapadre = " & Template.PlantillaPadre
                    End If
                End If

                If Template.Reporte.Trim.ToUpper <> ObjTemp.Reporte.Trim.ToUpper Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += "reporte = '" & ModFunciones.sqlEscape(Template.Reporte) & "'"
                    Else
                        sWhere += " and reporte = '" & ModFunciones.sqlEscape(Template.Reporte) & "'"
                    End If
                End If

                If Template.Tipo_Doc <> ObjTemp.Tipo_Doc Then
                    If sWhere.Trim = String.Empty Then
                        ' Tipo_Doc is written as its Integer value.
                        sWhere += "tipo_doc = " & CType(Template.Tipo_Doc, Integer)
                    Else
                        sWhere += " and tipo_doc = " & CType(Template.Tipo_Doc, Integer)
                    End If
                End If

                If Template.Ult_Acc <> ObjTemp.Ult_Acc Then
                    If sWhere.Trim = String.Empty Then
                        ' The invariant ISO 8601 format with milliseconds keeps the literal
                        ' independent of the current culture. Matching is then exact to the
                        ' millisecond.
                        sWhere += "ult_acc = '" & Template.Ult_Acc.ToString("yyyy-MM-dd'T'HH:mm:ss.fff", System.Globalization.CultureInfo.InvariantCulture) & "'"
                    Else
                        sWhere += " and ult_acc = '" & Template.Ult_Acc.ToString("yyyy-MM-dd'T'HH:mm:ss.fff", System.Globalization.CultureInfo.InvariantCulture) & "'"
                    End If
                End If

                If Template.Ult_Pasw.Trim.ToUpper <> ObjTemp.Ult_Pasw.Trim.ToUpper Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += "ult_pasw = '" & ModFunciones.sqlEscape(Template.Ult_Pasw) & "'"
                    Else
                        sWhere += " and ult_pasw = '" & ModFunciones.sqlEscape(Template.Ult_Pasw) & "'"
                    End If
                End If

                ' Version is compared case-insensitively through String.Compare, unlike the other
                ' string fields, which are also trimmed.
                If String.Compare(Template.Version, ObjTemp.Version, True) <> 0 Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += $"Version = '{ModFunciones.sqlEscape(Template.Version)}'"
                    Else
                        sWhere += $" and Version = '{ModFunciones.sqlEscape(Template.Version)}'"
                    End If
                End If


                If sWhere.Trim <> String.Empty Then
                    ' The fixed plantillapadre = 0 condition is appended after any user filters,
                    ' or becomes the whole WHERE clause when there are none.
                    sWhere = $" where {sWhere} and plantillapadre = 0;"
                Else
                    sWhere = " where plantillapadre = 0;"
                End If

                Dim sScript As String = "select cve_doc from dbConf_Doc " & sWhere
                Dim dts As DataTable = SqlHelper.ExecuteDatatable(sScript, [GLOBAL].CONFIG.SystemConnectionString)

                If dts IsNot Nothing AndAlso dts.Rows.Count > 0 Then
                    Rtn = New CLS_Template() {}
                    For Each itm As DataRow In dts.Rows
                        ' The array grows by one element per row, and each element is a full
                        ' CLS_Template built from its cve_doc through the Integer constructor.
                        ReDim Preserve Rtn(Rtn.Length)
                        Rtn(Rtn.Length - 1) = New CLS_Template(CType(itm("cve_doc"), Integer))
                    Next
                    Return Rtn
                End If


            Else
                ' A Nothing probe raises an exception here. The catch below then re-wraps it with
                ' the method prefix.
                Throw New Exception("El objeto que se recibió no contiene referencia a objeto CLS_TEMPLATE")
            End If
        Catch ex As Exception
            Dim sMsg = $"CLS_TEMPLATE.FindBy: {ex.Message}"
            Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
        Return Rtn
    End Function

    ''' <summary>
    ''' Runs the same filter as FindBy but selects only cve_doc and desc_doc. The results are
    ''' lightweight templates built with the parameterless constructor and carrying just those two
    ''' values. Unlike FindBy, a Nothing probe or any exception is only written to the console, and
    ''' the method returns Nothing.
    ''' </summary>
    Public Shared Function SimpleHelp_FindBy(Template As CLS_Template) As  CLS_Template()
        Dim Rtn As  CLS_Template() 
        Dim sWhere as String = ""
        Rtn = Nothing
        Try
            If Template IsNot Nothing Then
                Dim ObjTemp As New  CLS_Template


                If Template.Alto_Pnlenc <> ObjTemp.Alto_Pnlenc Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += "alto_pnlenc = " & Template.Alto_Pnlenc
                    Else
                        sWhere += " and alto_pnlenc = " & Template.Alto_Pnlenc
                    End If
                End If

                If Template.Common_Template <> ObjTemp.Common_Template Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += "common_template = " & Template.Common_Template
                    Else
                        sWhere += " and Common_template = " & Template.Common_Template
                    End If
                End If

                If Template.Cve_Bloq <> ObjTemp.Cve_Bloq Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += "cve_bloq = " & Template.Cve_Bloq
                    Else
                        sWhere += " and cve_bloq = " & Template.Cve_Bloq
                    End If
                End If

                If Template.Cve_Doc <> ObjTemp.Cve_Doc Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += "cve_doc = " & Template.Cve_Doc
                    Else
                        sWhere += " and cve_doc = " & Template.Cve_Doc
                    End If
                End If

                If Template.Desc_Doc.Trim.ToUpper <> ObjTemp.Desc_Doc.Trim.ToUpper Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += "desc_doc = '" & ModFunciones.sqlEscape(Template.Desc_Doc) & "'"
                    Else
                        sWhere += " and desc_doc = '" & ModFunciones.sqlEscape(Template.Desc_Doc) & "'"
                    End If
                End If

                If sWhere.Trim = String.Empty Then
                    sWhere += "estatus = '" & ModFunciones.sqlEscape(Template.Estatus) & "'"
                Else
                    sWhere += " and estatus = '" & ModFunciones.sqlEscape(Template.Estatus) & "'"
                End If

                If Template.PlantillaPadre <> ObjTemp.PlantillaPadre Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += "plantillapadre = " & Template.PlantillaPadre
                    Else
                        sWhere += " and plantillapadre = " & Template.PlantillaPadre
                    End If
                End If

                If Template.Reporte.Trim.ToUpper <> ObjTemp.Reporte.Trim.ToUpper Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += "reporte = '" & ModFunciones.sqlEscape(Template.Reporte) & "'"
                    Else
                        sWhere += " and reporte = '" & ModFunciones.sqlEscape(Template.Reporte) & "'"
                    End If
                End If

                If Template.Tipo_Doc <> ObjTemp.Tipo_Doc Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += "tipo_doc = " & CType(Template.Tipo_Doc, Integer)
                    Else
                        sWhere += " and tipo_doc = " & CType(Template.Tipo_Doc, Integer)
                    End If
                End If

                If Template.Ult_Acc <> ObjTemp.Ult_Acc Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += $"ult_acc = '{Template.Ult_Acc.ToString("yyyy-MM-dd'T'HH:mm:ss.fff", System.Globalization.CultureInfo.InvariantCulture)}'"
                    Else
                        sWhere += $" and ult_acc = '{Template.Ult_Acc.ToString("yyyy-MM-dd'T'HH:mm:ss.fff", System.Globalization.CultureInfo.InvariantCulture)}'"
                    End If
                End If

                ' The Version clause comes before ult_pasw here, so it sits at a different place
                ' in the WHERE text than in FindBy; the conditions are the same.
                If String.Compare(Template.Version, ObjTemp.Version, True) <> 0 Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += $"Version = '{ModFunciones.sqlEscape(Template.Version)}'"
                    Else
                        sWhere += $" and Version = '{ModFunciones.sqlEscape(Template.Version)}'"
                    End If
                End If

                If Template.Ult_Pasw.Trim.ToUpper <> ObjTemp.Ult_Pasw.Trim.ToUpper Then
                    If sWhere.Trim = String.Empty Then
                        sWhere += "ult_pasw = '" & ModFunciones.sqlEscape(Template.Ult_Pasw) & "'"
                    Else
                        sWhere += " and ult_pasw = '" & ModFunciones.sqlEscape(Template.Ult_Pasw) & "'"
                    End If
                End If

                If sWhere.Trim <> String.Empty Then
                    sWhere = " where " & sWhere & " and plantillapadre = 0;"
                Else
                    sWhere = " where plantillapadre = 0;"
                End If

                Dim sScript As String = "select cve_doc, desc_doc from dbConf_Doc " & sWhere
                Dim dts As DataTable = SqlHelper.ExecuteDatatable(sScript, [GLOBAL].CONFIG.SystemConnectionString)

                If dts IsNot Nothing AndAlso dts.Rows.Count > 0 Then
                    Rtn = New CLS_Template() {}
                    For Each itm As DataRow In dts.Rows
                        ReDim Preserve Rtn(Rtn.Length)
                        Rtn(Rtn.Length - 1) = New CLS_Template
                        Rtn(Rtn.Length - 1).Cve_Doc = CType(itm("cve_doc"), Integer)
                        ' desc_doc is trimmed on the way in. A padded database value therefore
                        ' comes back without its padding.
                        Rtn(Rtn.Length - 1).Desc_Doc = itm("desc_doc").ToString.Trim
                    Next
                    Return Rtn
                End If


            Else
                ' A Nothing probe only logs a message; the method then returns Nothing, as it does
                ' when no row matches.
                Console.WriteLine("El objeto que se recibió no contiene referencia a objeto CLS_TEMPLATE")
            End If
        Catch ex As Exception
            ' Errors are swallowed after logging the failing method's name and message. Callers
            ' cannot tell a failure from an empty result.
            Console.WriteLine($"CLS_TEMPLATE.SimpleHelp_FindBy({ex.TargetSite.Name}): {ex.Message}")
        End Try
        Return Rtn
    End Function

End Class
End Namespace
