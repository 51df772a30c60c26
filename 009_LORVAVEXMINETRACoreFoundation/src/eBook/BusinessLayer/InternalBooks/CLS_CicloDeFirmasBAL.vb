' Manages signature-cycle records and generates the read-only subsets and SQL query reports that
' list a cycle's signatures. Record reads, saves and deletes pass straight through to one
' data-layer object, while SaveAndCreateSubset saves a cycle and then builds its general subset
' through createCicloSubSet and ReporteBaseFirmas. The typed subsets (general, done, pending,
' history) go through CicloSubSet, which calls ReporteFirmas to fill an SQL template from the
' resources with table names resolved by CLS_MAESTRA. Subset codes and report names are built from
' the cycle's Nombre with spaces removed, so a cycle saved under a new name no longer finds the
' subsets and reports made under its old name. A permissions region registers the CICLOFIRMA
' module, and the IInternalBook members describe the book's form fields.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports System.Text

Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_CicloDeFirmasBAL
    Inherits CLS_InternalBook
    Implements IInternalBook

#Region "Properties"
    ''' <summary>
    ''' Besides being exposed through BookName, this name is passed to GetHeaderTableName in
    ''' ReporteFirmas to find the table that replaces #CicloDeFirmas.
    ''' </summary>
    Public Const m_BookName As String = "iCicloDeFirmas"
    Public Const m_BookDescription As String = "Configuracion de Ciclo de Firmas."
    Public Const m_Version As String = "4.4.6.7"
    ''' <summary>
    ''' Single data-layer instance per BAL object; every cycle record read, write and help table in
    ''' this class goes through it.
    ''' </summary>
    Private m_CicloDeFirmasDAL As New DataLayer.InternalBooks.CLS_CicloDeFirmasDAL
    ''' <summary>
    ''' Written only by GetConsultaOrdenPaso, which replaces it with a new builder on each call.
    ''' </summary>
    Private m_ConsultaOrdenPaso As StringBuilder
    Public Const m_FixedTableName As Boolean = True


    ''' <summary>
    ''' Only the data-layer object receives this connection string; the CLS_SubSet, CLS_ReportBAL,
    ''' CLS_MAESTRA and CLS_Book objects created inside the methods below are not given it by this
    ''' class.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return m_CicloDeFirmasDAL.ConnectionString
        End Get
        Set(ByVal Value As String)
            m_CicloDeFirmasDAL.ConnectionString = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' The overloads are chosen by argument type: a DataRow maps one row, no argument returns every
    ''' cycle as a DataTable (used by GetCicloByBookId), an Integer looks up by Id and a String by
    ''' code.
    ''' </summary>
    Public Function GetEntityObject(ByVal Row As System.Data.DataRow) As EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo
        Return m_CicloDeFirmasDAL.GetEntityObject(Row)
    End Function
    Public Function GetEntityObject() As System.Data.DataTable
        Return m_CicloDeFirmasDAL.GetEntityObject()
    End Function
    Public Function GetEntityObject(ByVal Id As Integer) As EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo
        Return m_CicloDeFirmasDAL.GetEntityObject(Id)
    End Function
    Public Function GetEntityObject(ByVal Code As String) As EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo
        Return m_CicloDeFirmasDAL.GetEntityObject(Code)
    End Function
    ''' <summary>
    ''' A non-null record with Id 0 is inserted and the new Id from the DAL is returned; a record
    ''' with any other Id is updated and keeps its own Id as the result.
    ''' </summary>
    Public Function Save(ByVal CicloDeFirmasInfo As EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo) As Integer
        If (Not CicloDeFirmasInfo Is Nothing) AndAlso CicloDeFirmasInfo.Id = 0 Then
            Return m_CicloDeFirmasDAL.Insert(CicloDeFirmasInfo)
        Else
            m_CicloDeFirmasDAL.Update(CicloDeFirmasInfo)
            Return CicloDeFirmasInfo.Id
        End If
    End Function

    Public Function SaveAndCreateSubset(ByVal CicloInfo As EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo) As Integer
        ' The Id has to be assigned before the subset is built. The subset stores it in
        ' IdCicloDeFirmas, and the base report uses it for @IdCiclo.
        CicloInfo.Id = Save(CicloInfo)
        createCicloSubSet(CicloInfo)
        ' The result is the cycle Id; the Boolean from createCicloSubSet is not used, and an
        ' already existing subset is not rebuilt.
        Return CicloInfo.Id
    End Function


    ''' <summary>
    ''' Only the DAL delete runs here; subsets and reports created for the cycle are not removed by
    ''' this method.
    ''' </summary>
    Public Function Delete(ByVal Id As Integer) As Integer
        Return m_CicloDeFirmasDAL.Delete(Id)
    End Function
    ''' <summary>
    ''' Reads every cycle into memory, picks the first row whose BookId column matches and loads the
    ''' full entity by that row's NUM_DOC. A book with no matching row gives a default of 0 from
    ''' FirstOrDefault, so the method returns Nothing.
    ''' </summary>
    Public Function GetCicloByBookId(ByVal BookId As Integer) As EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo
        Dim tbl_Ciclos As DataTable = GetEntityObject()
        If Not tbl_Ciclos Is Nothing And tbl_Ciclos.Rows.Count > 0 Then
            ' Example: rows (NUM_DOC 7, BookId 12) and (NUM_DOC 9, BookId 12) with BookId 12 yield
            ' 7, because only the first match in table order is taken.
            Dim CicloId As Integer = (From dr As DataRow In tbl_Ciclos.Rows Where dr.Item("BookId") = BookId Select dr.Item("NUM_DOC")).FirstOrDefault
            If CicloId > 0 Then
                Return GetEntityObject(CicloId)
            End If
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Unlike GetCicloByBookId, this returns every row the DAL finds for the book, not just the
    ''' first.
    ''' </summary>
    Public Function GetCiclosByBookId(ByVal BookId As Integer) As DataTable
        Return m_CicloDeFirmasDAL.getEntityObjectByBookId(BookId)
    End Function

    ''' <summary>
    ''' Creates the general signatures subset for a cycle only when no subset with its code exists
    ''' yet. The subset is read-only with new, edit and delete turned off, and its source is the
    ''' report built by ReporteBaseFirmas. The result is True whenever the method completes.
    ''' </summary>
    Public Function createCicloSubSet(ByVal CicloInfo As EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo) As Boolean
        Dim _SubSetBALGen As New CLS_SubSet

        ' Example: Nombre "Compras Mayores" gives code "e-ComprasMayores"; only spaces are
        ' removed, so other characters stay in the code.
        Dim subSetCodeGral As String = String.Format("e-{0}", CicloInfo.Nombre.Replace(" ", ""))

        Dim SubSetConfigGral As EntityObjects.InternalBooks.CLS_SubsetInfo = _SubSetBALGen.GetSubSetConfiguration(subSetCodeGral)

        ' An existing subset is left untouched, so its title, flags and source report are not
        ' refreshed when the cycle changes.
        If SubSetConfigGral Is Nothing Then

            SubSetConfigGral = New EntityObjects.InternalBooks.CLS_SubsetInfo
            With SubSetConfigGral
                .AllowDelete = False
                .AllowEdit = False
                .AllowEditOnGrid = False
                .AllowNew = False
                .IdCicloDeFirmas = CicloInfo.Id
                .Code = subSetCodeGral
                .DisplayEmailButton = True
                .DisplayExcelButton = True
                .DisplayPreviewButton = True
                .ReadOnly = True
                ' ReporteBaseFirmas saves or overwrites a report as a side effect, and this
                ' happens only on this creation path.
                .SourceId = ReporteBaseFirmas(CicloInfo)
                .SourceType = EntityObjects.InternalBooks.CLS_SubsetInfo.eSubSetSourceType.ReportTable
                .Title = String.Format("Firmas de {0}", CicloInfo.Nombre)
            End With
            ' The new subset Id is kept in a local only; the caller gets True, not this Id.
            Dim VarIdSubs As Integer = _SubSetBALGen.Save(SubSetConfigGral)

        End If
        Return True

    End Function


    ''' <summary>
    ''' Builds the base signatures query for a cycle from the ReporteBaseFirmas resource, saves it
    ''' as a Query report named "Reporte" plus the cycle name without spaces, and returns that
    ''' report's Id. An existing report with that name is overwritten with the new SQL.
    ''' </summary>
    Public Function ReporteBaseFirmas(ByVal CicloInfo As EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo) As Integer
        Dim ReporteId As Integer = 0
        Dim position As Integer = 1
        Dim TablaBase As String = "TablaBase"

        Dim _MaestraDAL As New DataLayer.CLS_MAESTRA
        ' Physical table names come from CLS_MAESTRA: the cycle's own book by BookId, plus the
        ' signature and signer-group books by their book names.
        Dim tHeaderCicloFirmas As String = _MaestraDAL.GetHeaderTableName(CicloInfo.BookId)
        Dim tFirmaDeDocumento As String = _MaestraDAL.GetHeaderTableName("iFirmaDelDocumento")
        Dim tGrupoFirmantes As String = _MaestraDAL.GetHeaderTableName("iGruposFirmantes")

        Dim _Book As New CLS_Book()
        Dim book As EntityObjects.CLS_BookInfo = _Book.GetBook(CicloInfo.BookId)
        Dim template As New CLS_Template(book.TemplateId)
        Dim _template_fields As CLS_Template_Field_Collection = Nothing
        Dim sFields As New Text.StringBuilder

        ' With _template_fields set to Nothing just above, the field list becomes the single
        ' column "TablaBase.NUM_DOC as Id". The loop form would join fields with commas and leave
        ' none after the last, since position is compared to Count.
        If Not _template_fields Is Nothing Then
            For Each f As CLS_Template_Fields In _template_fields
                sFields.AppendFormat("{0}.{1}{2} ", TablaBase, f.FieldName, If(position = _template_fields.Count, "", ","))
                position += 1
            Next
        Else
            sFields.AppendFormat("{0}.NUM_DOC as Id", TablaBase)
        End If
        ' Tokens are plain text replacements in the resource SQL; the cycle Id is converted to its
        ' decimal text where @IdCiclo appears, so the statement holds a literal, not a parameter.
        Dim sqlReporte As String = My.Resources.Resources.ReporteBaseFirmas
        sqlReporte = sqlReporte.Replace("#Campos", sFields.ToString)
        sqlReporte = sqlReporte.Replace("#Tabla", tHeaderCicloFirmas)
        sqlReporte = sqlReporte.Replace("#FirmasDelDocumento", tFirmaDeDocumento)
        sqlReporte = sqlReporte.Replace("#GruposFirmantes", tGrupoFirmantes)
        sqlReporte = sqlReporte.Replace("@IdCiclo", CicloInfo.Id)
        ' Example: Nombre "Compras Mayores" gives report name "ReporteComprasMayores", which is
        ' both the lookup key and the saved Name.
        Dim reportNameTagBackup As String = String.Format("Reporte{0}", CicloInfo.Nombre.Replace(" ", ""))
        Dim _ReportBAL As New CLS_ReportBAL
        Dim report As EntityObjects.CLS_ReportInfo = _ReportBAL.GetReport(reportNameTagBackup)
        ' A lookup that returns Nothing or an Id of 0 or less starts a fresh report object, so
        ' Save creates instead of updating.
        If report Is Nothing OrElse report.Id <= 0 Then
            report = New EntityObjects.CLS_ReportInfo
        End If
        With report
            .Name = reportNameTagBackup
            .Description = String.Format("Reporte básico de firmas de {0}.", CicloInfo.Nombre)
            .ReportType = EntityObjects.CLS_ReportInfo.eReportType.Query
            .SQLStatement = sqlReporte
            ' When the report object carries a positive Id after saving, that Id is returned;
            ' otherwise the value returned by Save is kept.
            ReporteId = _ReportBAL.Save(report, Nothing)
            If Not .Id <= 0 Then
                ReporteId = .Id
            Else
                ReporteId = ReporteId
            End If
        End With

        Return ReporteId
    End Function
    ''' <summary>
    ''' Type 1 is the general subset and never takes a step or group value.
    ''' </summary>
    Public Function CicloSubSetGen(ByVal CicloInfo As EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo) As Integer
        Return CicloSubSet(CicloInfo, 1, 0)
    End Function
    ''' <summary>
    ''' Type 4 is the history subset; a VariableSub of 0 or less is passed as 0, so -3 behaves like
    ''' 0.
    ''' </summary>
    Public Function HistorialFirmasSubSet(ByVal CicloInfo As EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo, Optional ByVal VariableSub As Integer = 0) As Integer
        Dim RetVal As Integer = 0
        If VariableSub > 0 Then
            RetVal = CicloSubSet(CicloInfo, 4, VariableSub)
        Else
            RetVal = CicloSubSet(CicloInfo, 4, 0)
        End If

        Return RetVal
    End Function
    ''' <summary>
    ''' Type 2, the done-signatures subset; VariableSub of 0 or less is passed as 0.
    ''' </summary>
    Public Function CicloSubSetR(ByVal CicloInfo As EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo, Optional ByVal VariableSub As Integer = 0) As Integer
        Dim RetVal As Integer = 0
        If VariableSub > 0 Then
            RetVal = CicloSubSet(CicloInfo, 2, VariableSub)
        Else
            RetVal = CicloSubSet(CicloInfo, 2, 0)
        End If
        Return RetVal

    End Function
    ''' <summary>
    ''' Type 3, the pending-signatures subset; VariableSub of 0 or less is passed as 0.
    ''' </summary>
    Public Function CicloSubSetxR(ByVal CicloInfo As EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo, Optional ByVal VariableSub As Integer = 0) As Integer
        Dim RetVal As Integer = 0
        If VariableSub > 0 Then
            RetVal = CicloSubSet(CicloInfo, 3, VariableSub)
        Else
            RetVal = CicloSubSet(CicloInfo, 3, 0)
        End If
        Return RetVal
    End Function

    ''' <summary>
    ''' Creates or refreshes the read-only, multi-select subset for one signature type and returns
    ''' its Id. Unlike createCicloSubSet, an existing subset is overwritten on every call, and its
    ''' source report is rebuilt through ReporteFirmas each time.
    ''' </summary>
    Public Function CicloSubSet(ByVal CicloInfo As EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo, ByVal TipoFirma As Integer, Optional ByVal VariableSub As Integer = 0) As Integer
        Dim RetVal As Integer = 0
        Dim _SubSetBAL As New CLS_SubSet

        Dim subSetCode As String = ""
        Dim strtipo As String = ""
        ' Prefixes by type: 1 "e-g-", 2 "e-r-", 3 "e-xr-", 4 "e-hf-". Any other TipoFirma leaves
        ' both the code and the title word empty.
        Select Case TipoFirma
            Case 1
                subSetCode = "e-g-" & CicloInfo.Nombre.Replace(" ", "")
                strtipo = "generales"
            Case 2
                subSetCode = "e-r-" & CicloInfo.Nombre.Replace(" ", "")
                strtipo = "realizadas"
            Case 3
                subSetCode = "e-xr-" & CicloInfo.Nombre.Replace(" ", "")
                strtipo = "por realizar"
            Case 4
                subSetCode = "e-hf-" & CicloInfo.Nombre.Replace(" ", "")
                strtipo = "historial"
        End Select
        Dim SubSetConfigGral As EntityObjects.InternalBooks.CLS_SubsetInfo = _SubSetBAL.GetSubSetConfiguration(subSetCode)

        If SubSetConfigGral Is Nothing Then

            SubSetConfigGral = New EntityObjects.InternalBooks.CLS_SubsetInfo

        End If

        'Vamos a crear el subset
        With SubSetConfigGral

            .AllowDelete = False
            .AllowEdit = False
            .AllowEditOnGrid = False
            .AllowNew = False
            .IdCicloDeFirmas = CicloInfo.Id
            .Code = subSetCode
            .DisplayEmailButton = True
            .DisplayExcelButton = True
            .DisplayPreviewButton = True
            .ReadOnly = True
            .MultiSelect = True
            ' A positive VariableSub goes on to ReporteFirmas, where it fills both #OrdenDelPaso
            ' and #IDGRUPO; otherwise the optional default of 0 applies there.
            If VariableSub > 0 Then
                .SourceId = ReporteFirmas(CicloInfo, TipoFirma, VariableSub)
            Else
                .SourceId = ReporteFirmas(CicloInfo, TipoFirma)
            End If

            .SourceType = EntityObjects.InternalBooks.CLS_SubsetInfo.eSubSetSourceType.ReportTable
            ' Example: type 2 and Nombre "Compras Mayores" give title "Firmas realizadas de
            ' ComprasMayores"; here spaces are removed from the name, unlike the general subset's
            ' title.
            .Title = "Firmas " & strtipo & " de " & CicloInfo.Nombre.Replace(" ", "")

        End With



        'GUARDAR DATOS DEL SUBSET
        RetVal = _SubSetBAL.Save(SubSetConfigGral)
        ' The subset's own positive Id takes precedence over the value returned by Save.
        If SubSetConfigGral.Id > 0 Then RetVal = SubSetConfigGral.Id

        Return RetVal

    End Function

    Public Function ReporteFirmas(ByVal CicloInfo As EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo, ByVal TipoFirma As Integer, Optional ByVal VariableSub As Integer = 0) As Integer
        Dim RetVal As Integer = 0
        Dim reportNameTagBackup As String = ""
        ' Report names by type: ReporteGen, ReporteReal, ReportexReal and ReporteHistFirm, each
        ' followed by the cycle name without spaces.
        Select Case TipoFirma
            Case 1
                reportNameTagBackup = String.Format("ReporteGen{0}", CicloInfo.Nombre.Replace(" ", ""))
            Case 2
                reportNameTagBackup = String.Format("ReporteReal{0}", CicloInfo.Nombre.Replace(" ", ""))
            Case 3
                reportNameTagBackup = String.Format("ReportexReal{0}", CicloInfo.Nombre.Replace(" ", ""))
            Case 4
                reportNameTagBackup = String.Format("ReporteHistFirm{0}", CicloInfo.Nombre.Replace(" ", ""))
        End Select


        Dim _ReportBAL As New CLS_ReportBAL
        Dim report As EntityObjects.CLS_ReportInfo = _ReportBAL.GetReport(reportNameTagBackup)

        ' A missing report, or one with an Id of 0 or less, is replaced by a new object so that
        ' Save creates it.
        If report Is Nothing OrElse report.Id <= 0 Then
            report = New EntityObjects.CLS_ReportInfo
        End If

        Dim _MaestraDAL As New DataLayer.CLS_MAESTRA
        ' The report reads the header table of the cycle's book (BookId).
        Dim tHeaderCicloFirmas As String = _MaestraDAL.GetHeaderTableName(CicloInfo.BookId)
        ' The discarded-document table is found in three steps: the header name of the
        ' "iCicloDocDescartado" book, the book Id owning that table, then that book's header name
        ' again.
        Dim tHeaderDescartado As String = _MaestraDAL.GetHeaderTableName("iCicloDocDescartado")
        Dim iCicloDescartado As Integer = _MaestraDAL.GetBookIdbyTableName(tHeaderDescartado)
        Dim tDocDescartados As String = _MaestraDAL.GetHeaderTableName(iCicloDescartado)
        Dim tFirmaDeDocumento As String = _MaestraDAL.GetHeaderTableName("iFirmaDelDocumento")
        Dim tGrupoFirmantes As String = _MaestraDAL.GetHeaderTableName("iGruposFirmantes")
        Dim tUsuarioFirmantes As String = _MaestraDAL.GetHeaderTableName("iUsuariosFirmantes")
        Dim tPasosFlujo As String = _MaestraDAL.GetHeaderTableName("iPasosFlujoDeTrabajo")
        Dim tFilters As String = _MaestraDAL.GetHeaderTableName("TemplateFilters_Sist")
        Dim tHeaderHistorialFirmas As String = _MaestraDAL.GetHeaderTableName("iHistorialDeFirmas")
        Dim tCicloDeFirmas As String = _MaestraDAL.GetHeaderTableName(m_BookName)

        ' The batch-signature and returned-document books each supply a header table and a detail
        ' table, filling separate DET and non-DET tokens below.
        Dim iFirmasxLote As String = _MaestraDAL.GetHeaderTableName("iFirmasPorLote")
        Dim iFirmasxLoteDet As String = _MaestraDAL.GetDetailTableName("iFirmasPorLote")

        Dim iCicloDocDevuelto As String = _MaestraDAL.GetHeaderTableName("iCicloDocDevuelto")
        Dim iCicloDocDevueltoDet As String = _MaestraDAL.GetDetailTableName("iCicloDocDevuelto")

        'Sustituciones
        Dim DocSustitucion As String = _MaestraDAL.GetHeaderTableName("CicloDocSustituto")

        Dim _Book As New CLS_Book()
        Dim book As EntityObjects.CLS_BookInfo = _Book.GetBook(CicloInfo.BookId)
        Dim template As New CLS_Template(book.TemplateId)
        ' The column set starts as the template fields sorted by TabIndex. It is replaced by the
        ' base fields when the template has any, and any mandatory field whose name is not already
        ' in the set is then appended.
        Dim _template_fields As CLS_Template_Field_Collection = CLS_Template_Field_Collection.SortFieldsByTabIndex(CLS_Template_Field_Collection.getTemplateFields(template.Id))


        Dim _template_fields_mandatoy As CLS_Template_Field_Collection = CLS_Template_Field_Collection.getMadatoryFields(CLS_Template_Field_Collection.getTemplateFields(template.Id))
        Dim _template_fields_base As CLS_Template_Field_Collection = CLS_Template_Field_Collection.getBaseFields(template.Fields)
        If Not _template_fields_base Is Nothing AndAlso _template_fields_base.Count > 0 Then
            _template_fields = _template_fields_base
        End If
        If Not _template_fields_mandatoy Is Nothing AndAlso _template_fields_mandatoy.Count > 0 Then
            For Each fmand As CLS_Template_Fields In _template_fields_mandatoy
                If Not _template_fields.Contains(fmand.FieldName) Then
                    _template_fields.Add(fmand)
                End If
            Next
        End If

        Dim sFields As String = ""
        If Not _template_fields Is Nothing Then
            For Each f As CLS_Template_Fields In _template_fields
                ' Only fields of section "E" become columns. Example: FieldName Clave with
                ' Description "Clave" adds "Clave As [Clave] , ".
                If f.SectionType = "E" Then sFields &= String.Format("{0} As [{1}] , ", f.FieldName, f.Description)
            Next
        End If
        ' The check is a substring test on the whole list, so any field name or description
        ' containing NUM_DOC stops B.NUM_DOC from being added.
        If Not sFields.Contains("NUM_DOC") Then sFields = String.Format("B.NUM_DOC As Id, {0}", sFields)
        ' Drops the trailing ", ". Example: "Clave As [Clave] , " becomes "Clave As [Clave] ".
        ' With no E fields the text "B.NUM_DOC As Id, " becomes "B.NUM_DOC As Id".
        sFields = sFields.Substring(0, sFields.Length - 2)


        Dim sqlReporte As String = ""

        ' Any TipoFirma outside 1 to 4 leaves the SQL empty, so all the replacements below act on
        ' an empty string.
        Select Case TipoFirma

            Case 1
                sqlReporte = My.Resources.firmasgenerales
            Case 2
                sqlReporte = My.Resources.firmasrealizadas
            Case 3
                sqlReporte = My.Resources.firmasporrealizar1_2
            Case 4
                sqlReporte = My.Resources.HistorialDeFirmas_V002
        End Select

        ' Each Replace is a plain substring replacement, applied in this order. A token that
        ' begins a longer token also rewrites the start of that longer token when it runs first,
        ' so #FirmasPorLotesDET runs before #FirmasPorLotes, and #ICICLODOCDEVUELTODET before
        ' #ICICLODOCDEVUELTO.
        sqlReporte = sqlReporte.Replace("#Campos", sFields)
        sqlReporte = sqlReporte.Replace("#Tabla", tHeaderCicloFirmas)
        sqlReporte = sqlReporte.Replace("#FirmasDelDocumento", tFirmaDeDocumento)
        sqlReporte = sqlReporte.Replace("#GruposFirmantes", tGrupoFirmantes)
        sqlReporte = sqlReporte.Replace("#UsuariosFirmantes", tUsuarioFirmantes)
        ' The cycle Id and TipodeCiclo are inserted as literal text; "@Ciclo" does not occur
        ' inside "@TipoCiclo" because the @ is followed by different letters.
        sqlReporte = sqlReporte.Replace("@Ciclo", CicloInfo.Id)
        sqlReporte = sqlReporte.Replace("@TipoCiclo", CicloInfo.TipodeCiclo)
        sqlReporte = sqlReporte.Replace("#PasoFlujoTrabajo", tPasosFlujo)
        sqlReporte = sqlReporte.Replace("#TemplateFilters", tFilters)
        ' Both tokens receive the same VariableSub, so it stands for a step order or a group Id
        ' depending on which token the chosen template contains.
        sqlReporte = sqlReporte.Replace("#OrdenDelPaso", VariableSub)
        sqlReporte = sqlReporte.Replace("#IDGRUPO", VariableSub)
        sqlReporte = sqlReporte.Replace("#HistorialDeFirmas", tHeaderHistorialFirmas)
        sqlReporte = sqlReporte.Replace("#FirmasPorLotesDET", iFirmasxLoteDet)
        sqlReporte = sqlReporte.Replace("#FirmasPorLotes", iFirmasxLote)
        sqlReporte = sqlReporte.Replace("#DocDescartados", tDocDescartados)
        sqlReporte = sqlReporte.Replace("#BookId", CicloInfo.BookId)
        sqlReporte = sqlReporte.Replace("#CicloDeFirmas", tCicloDeFirmas)

        sqlReporte = sqlReporte.Replace("#ICICLODOCDEVUELTODET", iCicloDocDevueltoDet)
        sqlReporte = sqlReporte.Replace("#ICICLODOCDEVUELTO", iCicloDocDevuelto)
        sqlReporte = sqlReporte.Replace("#DOCSUSTITUCION", DocSustitucion)
        ' Each temp-table token gets a timestamp suffix: year, then month, day, hour, minute and
        ' second padded to two digits, then milliseconds unpadded. For example, month 3 becomes
        ' "03", but 7 ms stays "7". In SQL Server, ## names are global temp tables visible to
        ' other sessions, and the suffix gives each generated statement its own names.
        sqlReporte = sqlReporte.Replace("##TEMPTOT", String.Format("##TEMPTOT{0}{1}{2}{3}{4}{5}{6}", Now.Year, Now.Month.ToString("0#"), Now.Day.ToString("0#"), Now.Hour.ToString("0#"), Now.Minute.ToString("0#"), Now.Second.ToString("0#"), Now.Millisecond))

        ' The token "#TEMPP" is replaced with a name that begins "#TEMP", so after this step the
        ' stamped name no longer matches the token.
        sqlReporte = sqlReporte.Replace("#TEMPP", String.Format("#TEMP{0}{1}{2}{3}{4}{5}{6}", Now.Year, Now.Month.ToString("0#"), Now.Day.ToString("0#"), Now.Hour.ToString("0#"), Now.Minute.ToString("0#"), Now.Second.ToString("0#"), Now.Millisecond))

        sqlReporte = sqlReporte.Replace("##FIRMATMP", String.Format("##FIRMATMP{0}{1}{2}{3}{4}{5}{6}", Now.Year, Now.Month.ToString("0#"), Now.Day.ToString("0#"), Now.Hour.ToString("0#"), Now.Minute.ToString("0#"), Now.Second.ToString("0#"), Now.Millisecond))

        sqlReporte = sqlReporte.Replace("##Firmas", String.Format("##Firmas{0}{1}{2}{3}{4}{5}{6}", Now.Year, Now.Month.ToString("0#"), Now.Day.ToString("0#"), Now.Hour.ToString("0#"), Now.Minute.ToString("0#"), Now.Second.ToString("0#"), Now.Millisecond))

        With report
            .Name = reportNameTagBackup
            .Description = String.Format("Reporte básico de firmas de {0}.", CicloInfo.Nombre)
            .ReportType = EntityObjects.CLS_ReportInfo.eReportType.Query
            .SQLStatement = sqlReporte

            ' Type 1 is always saved, without questions; the other types carry an initials filter
            ' question.
            If TipoFirma = 1 Then
                RetVal = _ReportBAL.Save(report, Nothing)
            Else

                Dim lstPreguntasGP As New List(Of EntityObjects.CLS_ReportQuestionInfo)

                ' Read-only "@INICIALES" text filter compared with "=", with its value taken from
                ' environment variable 5.
                Dim FilterINICIALES As New EntityObjects.CLS_ReportQuestionInfo
                With FilterINICIALES
                    .FilterName = "@INICIALES"
                    .FilterPrompt = "Iniciales"
                    .FieldType = "TEXTO"
                    .CompareOperator = "="
                    .EnvironmentVariable = 5
                    .SoloLectura = True
                End With
                lstPreguntasGP.Add(FilterINICIALES)

                ' For types 2 to 4 the report is saved only when ActualizarPorChk is set;
                ' otherwise the stored report keeps its old SQL and its current Id is returned,
                ' which is 0 for a report built fresh above.
                If .ActualizarPorChk Then
                    RetVal = _ReportBAL.Save(report, lstPreguntasGP)
                Else
                    RetVal = .Id
                End If
            End If

            ' A positive Id on the report object wins over the value returned by Save.
            If .Id > 0 Then
                RetVal = .Id
            Else
                RetVal = RetVal
            End If
        End With

        Return RetVal
    End Function

    'Retornar un elemento Seleccionable 
    Public Function GetSimpleHelpTable() As DataTable
        ' The help tables come straight from the DAL; this class adds no filtering.
        Return m_CicloDeFirmasDAL.GetSimpleHelpTable()
    End Function
    Public Function GetProcessHelpTable() As DataTable
        Return m_CicloDeFirmasDAL.GetProcessHelpTable()
    End Function
    Public Function GetProcessHelpTableById(ByVal CicloId) As DataTable
        Return m_CicloDeFirmasDAL.GetProcessHelpById(CicloId)
    End Function

    ''' <summary>
    ''' The query text is handed to the DAL unchanged, and the DAL's Integer result is returned as
    ''' is.
    ''' </summary>
    Public Function ExecuteProcedureTerminalCF(ByVal query As String) As Integer
        Return m_CicloDeFirmasDAL.ExecuteProcedureTerminalCF(query)
    End Function


#Region "Permissions"

    ''' <summary>
    ''' Ensures the "CICLOFIRMA" system module exists, creating it when the lookup finds nothing or
    ''' a non-positive Id. Then, if a positive module Id is available, it registers four system
    ''' permissions numbered 0 to 3: general, to sign, signed and history. Each run calls
    ''' CreateSystemPermission again for all four.
    ''' </summary>
    Public Function VerificaPermisivoCicloFirmas() As Boolean
        Try
            Dim _SystemBAL As New ABCP.BusinessLayer.CLS_System
            Dim ModulePermis As ABCP.EntityObjects.CLS_SystemInfo = _SystemBAL.GetEntityObject("CICLOFIRMA")
            Dim iStatffId As Integer = 0

            If ModulePermis Is Nothing OrElse ModulePermis.Id <= 0 Then
                ModulePermis = New ABCP.EntityObjects.CLS_SystemInfo
                With ModulePermis
                    .Code = "CICLOFIRMA"
                    .Description = "CICLODEFIRMAS"
                End With
                iStatffId = _SystemBAL.Save(ModulePermis)
            Else
                iStatffId = ModulePermis.Id
            End If

            If iStatffId > 0 Then
                Dim _Permission As New ABCP.BusinessLayer.CLS_Permission


                ' The numbers 0 to 3 are the permission indexes passed with each description.
                _Permission.CreateSystemPermission(iStatffId, 0, "Ver Firmas Documentos (General)", True)
                _Permission.CreateSystemPermission(iStatffId, 1, "Ver Documentos por Firmar", True)
                _Permission.CreateSystemPermission(iStatffId, 2, "Ver Documentos Firmados", True)
                _Permission.CreateSystemPermission(iStatffId, 3, "Ver Historial de Firmas", True)

            End If

        Catch ex As Exception
            ' Any failure is logged to the console and rethrown as a new Exception whose message
            ' is prefixed with the method name.
            Dim msg As String = String.Format("CLS_CicloDeFirmasBAL.VerificaPermisivocCicloFirmas: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

    ''' <summary>
    ''' Looks up the CICLOFIRMA module and returns the permissions of the current global user,
    ''' passed by ID, Puesto and GroupId. When the module is missing or has no positive Id, no
    ''' Return runs and the function yields Nothing, so callers must handle Nothing.
    ''' </summary>
    Public Function GetUserPermissionsOverCicloFirma() As PROCNASA.Classes.CLS_PERMISOS
        Try
            Dim _SystemBAL As New ABCP.BusinessLayer.CLS_System
            Dim ModulePermis As ABCP.EntityObjects.CLS_SystemInfo = _SystemBAL.GetEntityObject("CICLOFIRMA")

            If Not ModulePermis Is Nothing AndAlso ModulePermis.Id > 0 Then
                Return PROCNASA.Classes.CLS_PERMISOS.GetAllPerms_(ModulePermis.Id, PROCNASA.GLOBAL.gUsuario.ID, PROCNASA.GLOBAL.gUsuario.Puesto, PROCNASA.GLOBAL.gUsuario.GroupId)
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_CicloDeFirmasBAL.GetUserPermissionsOverCicloFirma: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

#End Region


#Region "IInternalBook"

    Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
        Get
            Return m_BookName
        End Get
    End Property

    Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
        Get
            Return m_BookDescription
        End Get
    End Property

    Public ReadOnly Property Version() As String Implements IInternalBook.Version
        Get
            Return m_Version
        End Get
    End Property

    ''' <summary>
    ''' Returns the literal True, the same value as the m_FixedTableName constant.
    ''' </summary>
    Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Builds the fixed field layout of the cycle book: fields at X 5, each placed below the
    ''' previous one, with TabIndex values rising in steps of 5 in the order they are added. Clave,
    ''' Nombre and Descripcion carry BaseField 1 to 3 and BookId carries 4. Every field uses section
    ''' "E", the only section ReporteFirmas turns into report columns.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As eBOOK.BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct

        Dim fieldsColl As New eBOOK.BusinessLayer.CLS_Template_Field_Collection
        Dim _Template_Fields As CLS_Template_Fields
        'Clave
        _Template_Fields = New CLS_Template_Fields
        With _Template_Fields
            .BaseField = 1
            .Coord_X = 5
            .Coord_Y = 5
            .Description = "Clave"
            .FieldName = "Clave"
            .FieldType = "CLAVE"
            ' Clave and Nombre are mandatory; Nombre is also the text from which every subset code
            ' and report name in this class is built.
            .isMandatory = True
            .Letter = ""
            .Length = 50
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 0
        End With
        fieldsColl.Add(_Template_Fields)
        'Nombre
        _Template_Fields = New CLS_Template_Fields
        With _Template_Fields
            .BaseField = 2
            .Coord_X = 5
            .Coord_Y = 25
            .Description = "Nombre"
            .FieldName = "Nombre"
            .FieldType = "TEXTO"
            .isMandatory = True
            .Letter = ""
            .Length = 50
            .isMandatory = True
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 5
        End With
        fieldsColl.Add(_Template_Fields)
        'Descripcion
        _Template_Fields = New CLS_Template_Fields
        With _Template_Fields
            .BaseField = 3
            .Coord_X = 5
            .Coord_Y = 45
            .Description = "Descripcion"
            .FieldName = "Descripcion"
            .FieldType = "TEXTO"
            ' Descripcion is the only multi-line field and the only one given a Width. The next
            ' field starts at Y 105 instead of the usual 20-unit step, leaving room below the
            ' taller box.
            .MultiLine = True
            .isMandatory = False
            .Letter = ""
            .Length = 500
            .Read_Only = False
            .SectionType = "E"c
            .Width = 400
            .TabIndex = 10
        End With
        fieldsColl.Add(_Template_Fields)
        'Id Book
        _Template_Fields = New CLS_Template_Fields
        With _Template_Fields
            .BaseField = 4
            .Coord_X = 5
            .Coord_Y = 105
            .Description = "Id Book"
            ' Stored under column name BookId, the column GetCicloByBookId matches against.
            .FieldName = "BookId"
            .FieldType = "NUMERO"
            .isMandatory = True
            .Letter = "A"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 15
        End With
        fieldsColl.Add(_Template_Fields)
        'Tipo Ciclo
        _Template_Fields = New CLS_Template_Fields
        With _Template_Fields
            ' Fields from here on have no BaseField and only their names identify them.
            .BaseField = Nothing
            .Coord_X = 5
            .Coord_Y = 125
            .Description = "Tipo Ciclo"
            .FieldName = "TipoDeCiclo"
            .FieldType = "NUMERO"
            .isMandatory = True
            .Letter = "E"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 35
        End With
        fieldsColl.Add(_Template_Fields)


        _Template_Fields = New CLS_Template_Fields
        With _Template_Fields
            .BaseField = Nothing
            .Coord_X = 5
            .Coord_Y = 145
            .Description = "Permitir Cancelar"
            .FieldName = "PermitirCancelar"
            .FieldType = "SINO"
            .isMandatory = False
            .Letter = "E"
            .Length = 10
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 40
        End With
        fieldsColl.Add(_Template_Fields)

        _Template_Fields = New CLS_Template_Fields
        With _Template_Fields
            .BaseField = Nothing
            .Coord_X = 5
            .Coord_Y = 165
            .Description = "Permitir Descartar"
            .FieldName = "PermitirDescartar"
            .FieldType = "SINO"
            .isMandatory = False
            .Letter = "E"
            .Length = 10
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 45
        End With
        fieldsColl.Add(_Template_Fields)


        _Template_Fields = New CLS_Template_Fields
        With _Template_Fields
            .BaseField = Nothing
            .Coord_X = 5
            .Coord_Y = 185
            .Description = "Proceso Terminal Ciclo"
            .FieldName = "ProcesoTerminalCiclo"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = ""
            .Length = 50
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 50
        End With
        fieldsColl.Add(_Template_Fields)

        _Template_Fields = New CLS_Template_Fields
        With _Template_Fields
            .BaseField = Nothing
            .Coord_X = 5
            .Coord_Y = 205
            .Description = "UseChedule"
            .FieldName = "UseSchedule"
            .FieldType = "SINO"
            .isMandatory = False
            .Letter = ""
            .Length = 10
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 55
        End With
        fieldsColl.Add(_Template_Fields)

        _Template_Fields = New CLS_Template_Fields
        With _Template_Fields
            .BaseField = Nothing
            .Coord_X = 5
            .Coord_Y = 225
            .Description = "ScheduleId"
            .FieldName = "ScheduleId"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = ""
            .Length = 50
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 60
        End With
        fieldsColl.Add(_Template_Fields)

        'Activar Firma por Lote
        _Template_Fields = New CLS_Template_Fields
        With _Template_Fields
            .BaseField = Nothing
            .Coord_X = 5
            .Coord_Y = 245
            .Description = "ActivarFirmaLote"
            .FieldName = "ActivarFirmaLote"
            .FieldType = "SINO"
            .isMandatory = False
            .Letter = ""
            .Length = 10
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 65
        End With
        fieldsColl.Add(_Template_Fields)

        'Auto Finaliza Proceso
        _Template_Fields = New CLS_Template_Fields
        With _Template_Fields
            .BaseField = Nothing
            .Coord_X = 5
            .Coord_Y = 265
            .Description = "AutoFinalizaProceso"
            .FieldName = "AutoFinalizaProceso"
            .FieldType = "SINO"
            .isMandatory = False
            .Letter = ""
            .Length = 10
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 70
        End With
        fieldsColl.Add(_Template_Fields)

        'ReporteLote
        _Template_Fields = New CLS_Template_Fields
        With _Template_Fields
            .BaseField = Nothing
            .Coord_X = 5
            .Coord_Y = 285
            .Description = "ReporteLote"
            .FieldName = "ReporteLote"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = ""
            .Length = 10
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 75
        End With
        fieldsColl.Add(_Template_Fields)

        'ActivaDevolucion
        _Template_Fields = New CLS_Template_Fields
        With _Template_Fields
            .BaseField = Nothing
            .Coord_X = 5
            .Coord_Y = 305
            .Description = "ActivaDevolucion"
            .FieldName = "ActivaDevolucion"
            .FieldType = "SINO"
            .isMandatory = False
            .Letter = ""
            .Length = 10
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 80
        End With
        fieldsColl.Add(_Template_Fields)

        'ReporteDevolucion
        _Template_Fields = New CLS_Template_Fields
        With _Template_Fields
            .BaseField = Nothing
            .Coord_X = 5
            .Coord_Y = 325
            .Description = "ReporteDevolucion"
            .FieldName = "ReporteDevolucion"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = ""
            .Length = 10
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 85
        End With
        fieldsColl.Add(_Template_Fields)

        'CamposValidacionSustitucion

        _Template_Fields = New CLS_Template_Fields
        With _Template_Fields
            .BaseField = Nothing
            .Coord_X = 5
            .Coord_Y = 345
            .Description = "CamposValidacionSustitucion"
            .FieldName = "CamposValidacionSustitucion"
            .FieldType = "TEXTO"
            .isMandatory = False
            .Letter = ""
            .Length = 400
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 90
        End With
        fieldsColl.Add(_Template_Fields)

        ' The collection is returned in insertion order, which matches rising TabIndex.
        Return fieldsColl
    End Function

#End Region

#Region "Prueba de codigo para obtener sql"

    ''Nota devolver el codigo to Sql.
    Public Function GetConsultaOrdenPaso() As String
        ' Returns a SQL fragment that reads OrdenDelPaso for a user's initials within a cycle,
        ' joining signer users, groups and workflow steps. Its #UsuariosFirmantes,
        ' #GruposFirmantes, #PasoFlujoTrabajo and @Ciclo tokens are the same ones ReporteFirmas
        ' replaces, but they are not replaced here, so callers receive the raw template text.
        Dim psqlOrden As String

        'NOTA: obtener el sql donde se obtiene OrdenDelPaso
        m_ConsultaOrdenPaso = New StringBuilder
        m_ConsultaOrdenPaso.AppendLine("SELECT @ORDENPASO= P.OrdenDelPaso FROM #UsuariosFirmantes U ")
        m_ConsultaOrdenPaso.AppendLine("    INNER JOIN #GruposFirmantes G ON U.IDGRUPO=G.NUM_DOC ")
        m_ConsultaOrdenPaso.AppendLine("    INNER JOIN #PasoFlujoTrabajo P ON G.PasoFlujoTrabajo=P.NUM_DOC ")
        ' The doubled single quotes around +@Iniciales+ are the T-SQL escape for one quote inside
        ' a string literal.
        m_ConsultaOrdenPaso.AppendLine("WHERE U.INICIALES='''+@Iniciales+''' AND G.CICLOID=@Ciclo")

        psqlOrden = m_ConsultaOrdenPaso.ToString()

        Return psqlOrden
    End Function

#End Region

End Class
End Namespace
