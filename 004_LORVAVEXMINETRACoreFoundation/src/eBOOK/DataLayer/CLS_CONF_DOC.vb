' Maps one row of the dbConf_Doc table onto an object and reads and writes that row through SQL
' text run by SqlHelper. The keyed constructors run a select, and the DataRow overload of
' getConf_Doc copies the first returned row into the private fields. Insert, Update, Delete and
' DeleteLogic build statements from those same fields. FindBy and SimpleHelp_FindBy search by
' example: they compare a template with a new parameterless instance, and only values that differ
' from the defaults become filter conditions. CONFIG.SystemConnectionString is the connection
' unless a caller passes one.
Imports System.Data
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer
Public Class CLS_CONF_DOC

#Region "Campos privados"
    ''' <summary>
    ''' Key of the row in dbConf_Doc. Insert leaves it out, and Update, Delete and DeleteLogic use
    ''' it as their only filter, so it must hold a loaded key before those calls. It is Protected,
    ''' so derived classes can set it directly.
    ''' </summary>
    Protected m_cve_doc As Integer
    Private m_tipo_doc As CLS_TemplateInfo.eType
    Private m_desc_doc As String = ""
    Private m_ult_pasw As String = ""
    ''' <summary>
    ''' Defaults to Today, which is midnight of the day the instance is made. FindBy compares
    ''' against this default, so a template that keeps it adds no ult_acc condition.
    ''' </summary>
    Private m_ult_acc As Date = Today
    ''' <summary>
    ''' A template left at 256 adds no alto_pnlenc condition in FindBy, because the blank template
    ''' also holds 256.
    ''' </summary>
    Private m_alto_pnlenc As Integer = 256
    Private m_reporte As String = ""
    Private m_plantillapadre As Integer
    Private m_cve_bloq As Integer
    ''' <summary>
    ''' FindBy always filters on this value, so a template left at its default matches only rows
    ''' with estatus 'A'. DeleteLogic writes 'D' to the same column.
    ''' </summary>
    Private m_estatus As Char = "A"c
    Private m_common_template As Integer
    Private m_Version As String = ""
#End Region

#Region "Propiedades"
    Public Property Cve_Doc() As Integer
        Get
            Return m_cve_doc
        End Get
        Set(ByVal value As Integer)
            m_cve_doc = value
        End Set
    End Property
    Public Property Tipo_Doc() As CLS_TemplateInfo.eType
        Get
            Return m_tipo_doc
        End Get
        Set(ByVal value As CLS_TemplateInfo.eType)
            m_tipo_doc = value
        End Set
    End Property
    Public Property Desc_Doc() As String
        Get
            Return m_desc_doc
        End Get
        Set(ByVal value As String)
            m_desc_doc = value
        End Set
    End Property
    Public Property Ult_Pasw() As String
        Get
            Return m_ult_pasw
        End Get
        Set(ByVal value As String)
            m_ult_pasw = value
        End Set
    End Property
    Public Property Ult_Acc() As Date
        Get
            Return m_ult_acc
        End Get
        Set(ByVal value As Date)
            m_ult_acc = value
        End Set
    End Property
    Public Property Alto_Pnlenc() As Integer
        Get
            Return m_alto_pnlenc
        End Get
        Set(ByVal value As Integer)
            m_alto_pnlenc = value
        End Set
    End Property
    Public Property Reporte() As String
        Get
            Return m_reporte
        End Get
        Set(ByVal value As String)
            m_reporte = value
        End Set
    End Property
    Public Property PlantillaPadre() As Integer
        Get
            Return m_plantillapadre
        End Get
        Set(ByVal value As Integer)
            m_plantillapadre = value
        End Set
    End Property
    Public Property Cve_Bloq() As Integer
        Get
            Return m_cve_bloq
        End Get
        Set(ByVal value As Integer)
            m_cve_bloq = value
        End Set
    End Property
    Public Property Estatus() As Char
        Get
            Return m_estatus
        End Get
        Set(ByVal value As Char)
            m_estatus = value
        End Set
    End Property
    Public Property Common_Template() As Integer
        Get
            Return m_common_template
        End Get
        Set(ByVal value As Integer)
            m_common_template = value
        End Set
    End Property
    Public Property Version() As String
        Get
            Return m_Version
        End Get
        Set(ByVal value As String)
            m_Version = value
        End Set
    End Property

#End Region

#Region "Constructores"

    ''' <summary>
    ''' Leaves every field at its declared default. FindBy relies on this when it builds its blank
    ''' template.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Loads the row with this key over the system connection. If no row matches, the object keeps
    ''' its defaults and no error is raised.
    ''' </summary>
    Public Sub New(ByVal Cve_Doc As Integer)
        getConf_Doc(Cve_Doc)
    End Sub

    ''' <summary>
    ''' Loads by description, searching only rows with estatus 'A'.
    ''' </summary>
    Public Sub New(ByVal Desc_Doc As String)
        getConf_Doc(Desc_Doc)
    End Sub

    ''' <summary>
    ''' Same as the key constructor, but the query runs on the given connection string.
    ''' </summary>
    Public Sub New(ByVal Cve_Doc As Integer, ByVal ConnectionString As String)
        getConf_Doc(Cve_Doc, ConnectionString)
    End Sub

#End Region

#Region "Métodos"

    ''' <summary>
    ''' Omits cve_doc, so the database supplies the key. Sets ult_acc to the server's getdate()
    ''' instead of m_ult_acc. Ends with a semicolon so Insert can append a second statement to the
    ''' same batch.
    ''' </summary>
    Protected Friend Overridable Function GetInsertScript() As String
        ' A tipo_doc enum is written as its integer value. Text values go through sqlEscape and
        ' are quoted. Estatus is quoted as a single character.
        Return "insert into dbConf_Doc (tipo_doc, desc_doc, ult_pasw, ult_acc, alto_pnlenc, reporte, plantillapadre, " & _
            "cve_bloq, estatus, Common_template, Version) values (" & _
            "" & CInt(m_tipo_doc) & ", '" & ModFunciones.sqlEscape(m_desc_doc) & "', " & _
            "'" & ModFunciones.sqlEscape(m_ult_pasw) & "', getdate(), " & _
            "" & m_alto_pnlenc & ", '" & ModFunciones.sqlEscape(m_reporte) & "', " & m_plantillapadre & ", " & _
            "" & m_cve_bloq & ", '" & m_estatus & "', " & m_common_template & ", " & _
            "'" & ModFunciones.sqlEscape(m_Version) & "'); "
    End Function

    ''' <summary>
    ''' Delegates to the overload below with the system connection string.
    ''' </summary>
    Public Overridable Function Insert() As Integer
        Return Me.Insert(CONFIG.SystemConnectionString)
    End Function
    ''' <summary>
    ''' Returns the new key, but does not store it in m_cve_doc. A caller that then wants to call
    ''' Update or Delete on this object must set Cve_Doc itself.
    ''' </summary>
    Public Overridable Function Insert(ConnString As String) As Integer
        ' Running select @@identity in the same batch as the insert returns the key that the
        ' insert just generated.
        Dim tmp As String = String.Format(
            "{0} select @@identity as Id;",
            Me.GetInsertScript()
            )

        Return CInt(SqlHelper.ExecuteScalar(tmp, ConnString))
    End Function

    ''' <summary>
    ''' Delegates to the overload below with the system connection string.
    ''' </summary>
    Public Overridable Function Update() As Integer
        Return Me.Update(CONFIG.SystemConnectionString)
    End Function

    ''' <summary>
    ''' Overwrites every column except cve_doc with the current field values and sets ult_acc to
    ''' getdate(). The row is chosen by m_cve_doc.
    ''' </summary>
    Public Overridable Function Update(ConnString As String) As Integer
        Dim tmp As String = "update dbConf_Doc set tipo_doc = " & CInt(m_tipo_doc) & ", " & _
            "desc_doc = '" & ModFunciones.sqlEscape(m_desc_doc) & "', ult_pasw = '" & ModFunciones.sqlEscape(m_ult_pasw) & "', ult_acc = getdate(), " & _
            "alto_pnlenc = " & m_alto_pnlenc & ", reporte = '" & ModFunciones.sqlEscape(m_reporte) & "', plantillapadre = " & m_plantillapadre & ", " & _
            "cve_bloq = " & m_cve_bloq & ", estatus = '" & m_estatus & "', " & _
            "Common_template = " & m_common_template & ", " & _
            "Version = '" & ModFunciones.sqlEscape(m_Version) & "' " & _
            "where cve_doc = " & m_cve_doc & "; select @@rowcount as Modificados;"

        ' The scalar is @@rowcount from the batch, so this returns 0 when no row has m_cve_doc as
        ' its key and 1 when one row was updated.
        Return CInt(SqlHelper.ExecuteScalar(tmp, ConnString))
    End Function

    Public Function Delete() As Integer
        Dim tmp As String = String.Format(
            "delete dbConf_Doc where cve_doc = {0}; select @@rowcount as borrados;",
            m_cve_doc
        )

        SqlHelper.ExecuteScalar(tmp, CONFIG.SystemConnectionString)

        Return -1
    End Function
    ''' <summary>
    ''' Marks the row with estatus 'D' and keeps it. The single-row loaders by description, FindBy
    ''' with a default template, and GetSimpleHelpTable then skip it. Returns True whatever the row
    ''' count is.
    ''' </summary>
    Public Function DeleteLogic() As Boolean
        Dim tmp As String = String.Format(
            "update dbConf_Doc set estatus = 'D' where cve_doc = {0}; select @@rowcount as borrados;",
            m_cve_doc
        )

        SqlHelper.ExecuteScalar(tmp, CONFIG.SystemConnectionString)
        Return True
    End Function
    ''' <summary>
    ''' Runs with the system connection. When the table is empty, the fields keep their current
    ''' values and the method returns without raising an error.
    ''' </summary>
    Private Sub getConf_Doc(ByVal Cve_Doc As Integer)
        Dim tmp As String = String.Format(
            "select * from dbConf_Doc where cve_doc = {0}",
            Cve_Doc
            )
        Dim tbl As DataTable = SqlHelper.ExecuteDatatable(tmp, CONFIG.SystemConnectionString)
        If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 Then
            Me.getConf_Doc(tbl.Rows(0))
        End If
    End Sub
    ''' <summary>
    ''' Identical to the overload above except for the connection string, which the caller supplies.
    ''' </summary>
    Private Sub getConf_Doc(ByVal Cve_Doc As Integer, ByVal ConnectionString As String)
        Dim tmp As String = String.Format(
            "select * from dbConf_Doc where cve_doc = {0}",
            Cve_Doc
            )
        Dim tbl As DataTable = SqlHelper.ExecuteDatatable(tmp, ConnectionString)
        If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 Then
            Me.getConf_Doc(tbl.Rows(0))
        End If
    End Sub
    ''' <summary>
    ''' Only active rows are searched. The query has no ORDER BY, so if several active rows share
    ''' the description, the database decides which one comes first and gets loaded.
    ''' </summary>
    Private Sub getConf_Doc(ByVal Desc_Doc As String)
        Dim tmp As String = String.Format(
            "select * from dbConf_Doc where desc_doc = '{0}' and estatus = 'A'",
            ModFunciones.sqlEscape(Desc_Doc)
            )
        Dim tbl As DataTable = SqlHelper.ExecuteDatatable(tmp, CONFIG.SystemConnectionString)
        If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 Then
            Me.getConf_Doc(tbl.Rows(0))
        End If
    End Sub
    ''' <summary>
    ''' Receives the first row from each loader. Numeric and date columns that are DBNull leave the
    ''' field at its current value. String columns become "" when DBNull, because ToString is used.
    ''' Every string is trimmed.
    ''' </summary>
    Private Sub getConf_Doc(ByVal Row As DataRow)
        If Row IsNot Nothing Then
            If Not IsDBNull(Row("cve_doc")) Then m_cve_doc = CInt(Row("cve_doc"))
            ' Casts the stored integer to the enum. For example, a stored 2 becomes the eType
            ' member whose underlying value is 2.
            If Not IsDBNull(Row("tipo_doc")) Then m_tipo_doc = CType(CInt(Row("tipo_doc")), CLS_TemplateInfo.eType)
            m_desc_doc = Row("desc_doc").ToString.Trim
            m_ult_pasw = Row("ult_pasw").ToString.Trim
            If Not IsDBNull(Row("ult_acc")) Then m_ult_acc = CDate(Row("ult_acc"))
            If Not IsDBNull(Row("alto_pnlenc")) Then m_alto_pnlenc = CInt(Row("alto_pnlenc"))
            m_reporte = Row("reporte").ToString.Trim
            If Not IsDBNull(Row("plantillapadre")) Then m_plantillapadre = CInt(Row("plantillapadre"))
            If Not IsDBNull(Row("cve_bloq")) Then m_cve_bloq = CInt(Row("cve_bloq"))
            ' CChar keeps only the first character of the trimmed text.
            m_estatus = CChar(Row("estatus").ToString.Trim)
            If Not IsDBNull(Row("common_template")) Then m_common_template = CInt(Row("common_template"))
            m_Version = Row("Version").ToString.Trim
        Else
            ' Reached only when a caller passes Nothing. The keyed loaders never do this, because
            ' they check the row count first.
            Throw New Exception("No recibí los parámetros completos para ejecutar esta función.")
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing when the template is Nothing or when no row matches. Otherwise it returns
    ''' one fully loaded object per matching key.
    ''' </summary>
    Public Shared Function FindBy(ByVal Template As CLS_CONF_DOC) As CLS_CONF_DOC()
        Dim Sql_Where As String = ""
        Dim result As CLS_CONF_DOC() = Nothing
        Try
            If Not Template Is Nothing Then
                ' A fresh instance supplies the defaults. Any property still equal to its default
                ' is treated as "not set" and adds no condition.
                Dim blank_Template As New CLS_CONF_DOC
                If Template.Alto_Pnlenc <> blank_Template.Alto_Pnlenc Then
                    ' Each block checks whether the clause is still empty to decide whether it
                    ' needs the " and " prefix. The same pattern repeats for every column.
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= "alto_pnlenc = " & Template.Alto_Pnlenc
                    Else
                        Sql_Where &= " and alto_pnlenc = " & Template.Alto_Pnlenc
                    End If
                End If
                If Template.Common_Template <> blank_Template.Common_Template Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= "common_template = " & Template.Common_Template
                    Else
                        Sql_Where &= " and Common_template = " & Template.Common_Template
                    End If
                End If
                If Template.Cve_Bloq <> blank_Template.Cve_Bloq Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= "cve_bloq = " & Template.Cve_Bloq
                    Else
                        Sql_Where &= " and cve_bloq = " & Template.Cve_Bloq
                    End If
                End If
                If Template.Cve_Doc <> blank_Template.Cve_Doc Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= "cve_doc = " & Template.Cve_Doc
                    Else
                        Sql_Where &= " and cve_doc = " & Template.Cve_Doc
                    End If
                End If
                ' Text fields decide whether to filter by trimmed, case-insensitive comparison,
                ' but the condition uses the untrimmed value. For example, a Desc_Doc of "Ventas"
                ' gives desc_doc = 'Ventas'.
                If Template.Desc_Doc.Trim.ToUpper <> blank_Template.Desc_Doc.Trim.ToUpper Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= "desc_doc = '" & ModFunciones.sqlEscape(Template.Desc_Doc) & "'"
                    Else
                        Sql_Where &= " and desc_doc = '" & ModFunciones.sqlEscape(Template.Desc_Doc) & "'"
                    End If
                End If
                ' Estatus is added unconditionally. For example, a template with only Cve_Bloq = 5
                ' yields where cve_bloq = 5 and estatus = 'A'.
                If Sql_Where.Trim = String.Empty Then
                    Sql_Where &= "estatus = '" & Template.Estatus & "'"
                Else
                    Sql_Where &= " and estatus = '" & Template.Estatus & "'"
                End If
                If Template.PlantillaPadre <> blank_Template.PlantillaPadre Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= "plantillapadre = " & Template.PlantillaPadre
                    Else
                        Sql_Where &= " and plantillapadre = " & Template.PlantillaPadre
                    End If
                End If
                If Template.Reporte.Trim.ToUpper <> blank_Template.Reporte.Trim.ToUpper Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= "reporte = '" & ModFunciones.sqlEscape(Template.Reporte) & "'"
                    Else
                        Sql_Where &= " and reporte = '" & ModFunciones.sqlEscape(Template.Reporte) & "'"
                    End If
                End If
                If Template.Tipo_Doc <> blank_Template.Tipo_Doc Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= "tipo_doc = " & CInt(Template.Tipo_Doc)
                    Else
                        Sql_Where &= " and tipo_doc = " & CInt(Template.Tipo_Doc)
                    End If
                End If
                ' The date is sent as fixed-format ISO 8601 text with milliseconds, so the match
                ' does not depend on the current culture.
                If Template.Ult_Acc <> blank_Template.Ult_Acc Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= "ult_acc = '" & Template.Ult_Acc.ToString("yyyy-MM-dd'T'HH:mm:ss.fff", System.Globalization.CultureInfo.InvariantCulture) & "'"
                    Else
                        Sql_Where &= " and ult_acc = '" & Template.Ult_Acc.ToString("yyyy-MM-dd'T'HH:mm:ss.fff", System.Globalization.CultureInfo.InvariantCulture) & "'"
                    End If
                End If
                If Template.Ult_Pasw.Trim.ToUpper <> blank_Template.Ult_Pasw.Trim.ToUpper Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= "ult_pasw = '" & ModFunciones.sqlEscape(Template.Ult_Pasw) & "'"
                    Else
                        Sql_Where &= " and ult_pasw = '" & ModFunciones.sqlEscape(Template.Ult_Pasw) & "'"
                    End If
                End If
                ' String.Compare with ignoreCase True makes any change in case count as equal to
                ' the default, so it adds no filter.
                If String.Compare(Template.Version, blank_Template.Version, True) <> 0 Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= String.Format("version = '{0}'", ModFunciones.sqlEscape(Template.Version))
                    Else
                        Sql_Where &= String.Format(" and version = '{0}'", ModFunciones.sqlEscape(Template.Version))
                    End If
                End If

                ' Estatus is always appended, so once a template is given the clause is never
                ' empty and the where prefix is always added.
                If Sql_Where.Trim <> String.Empty Then Sql_Where = " where " & Sql_Where
                Dim tmp As String = "select cve_doc from dbConf_Doc " & Sql_Where
                Dim tbl As DataTable = SqlHelper.ExecuteDatatable(tmp, CONFIG.SystemConnectionString)
                If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 Then
                    Dim Templates As New List(Of CLS_CONF_DOC)
                    For Each dr As DataRow In tbl.Rows
                        ' Each match is reloaded through the key constructor. This costs one more
                        ' query per row, and the reload always uses the system connection.
                        Templates.Add(New CLS_CONF_DOC(CInt(dr("cve_doc"))))
                    Next
                    result = Templates.ToArray
                End If
            Else
                ' A Nothing template only writes a console message, and the method goes on to
                ' return Nothing.
                Console.WriteLine("El objeto que se recibió no contiene referencia a objeto Conf_Doc")
            End If
        Catch ex As Exception
            ' The rethrown exception carries only the failing method's name and the message. The
            ' original exception is not attached as an inner exception.
            Throw New Exception(
                String.Format(
                    "Error en la función CLS_CONF_DOC.FindBy({0}): {1}",
                    ex.TargetSite.Name,
                    ex.Message
                    )
            )
        End Try

        Return result
    End Function
    ''' <summary>
    ''' Builds the same filter as FindBy, but selects only cve_doc and desc_doc. It builds light
    ''' objects without reloading them, so the remaining fields of each result keep their
    ''' constructor defaults.
    ''' </summary>
    Public Shared Function SimpleHelp_FindBy(ByVal Template As CLS_CONF_DOC) As CLS_CONF_DOC()
        Dim Sql_Where As String = ""
        Dim result As CLS_CONF_DOC() = Nothing
        Try
            If Not Template Is Nothing Then
                Dim blank_Template As New CLS_CONF_DOC
                If Template.Alto_Pnlenc <> blank_Template.Alto_Pnlenc Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= "alto_pnlenc = " & Template.Alto_Pnlenc
                    Else
                        Sql_Where &= " and alto_pnlenc = " & Template.Alto_Pnlenc
                    End If
                End If
                If Template.Common_Template <> blank_Template.Common_Template Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= "common_template = " & Template.Common_Template
                    Else
                        Sql_Where &= " and Common_template = " & Template.Common_Template
                    End If
                End If
                If Template.Cve_Bloq <> blank_Template.Cve_Bloq Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= "cve_bloq = " & Template.Cve_Bloq
                    Else
                        Sql_Where &= " and cve_bloq = " & Template.Cve_Bloq
                    End If
                End If
                If Template.Cve_Doc <> blank_Template.Cve_Doc Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= "cve_doc = " & Template.Cve_Doc
                    Else
                        Sql_Where &= " and cve_doc = " & Template.Cve_Doc
                    End If
                End If
                If Template.Desc_Doc.Trim.ToUpper <> blank_Template.Desc_Doc.Trim.ToUpper Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= "desc_doc = '" & ModFunciones.sqlEscape(Template.Desc_Doc) & "'"
                    Else
                        Sql_Where &= " and desc_doc = '" & ModFunciones.sqlEscape(Template.Desc_Doc) & "'"
                    End If
                End If
                If Sql_Where.Trim = String.Empty Then
                    Sql_Where &= "estatus = '" & Template.Estatus & "'"
                Else
                    Sql_Where &= " and estatus = '" & Template.Estatus & "'"
                End If
                If Template.PlantillaPadre <> blank_Template.PlantillaPadre Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= "plantillapadre = " & Template.PlantillaPadre
                    Else
                        Sql_Where &= " and plantillapadre = " & Template.PlantillaPadre
                    End If
                End If
                If Template.Reporte.Trim.ToUpper <> blank_Template.Reporte.Trim.ToUpper Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= "reporte = '" & ModFunciones.sqlEscape(Template.Reporte) & "'"
                    Else
                        Sql_Where &= " and reporte = '" & ModFunciones.sqlEscape(Template.Reporte) & "'"
                    End If
                End If
                If Template.Tipo_Doc <> blank_Template.Tipo_Doc Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= "tipo_doc = " & CInt(Template.Tipo_Doc)
                    Else
                        Sql_Where &= " and tipo_doc = " & CInt(Template.Tipo_Doc)
                    End If
                End If
                ' Here the date is turned into text by the default Date-to-string conversion and
                ' String.Format, so its text format follows the current culture, unlike FindBy's
                ' fixed format.
                If Template.Ult_Acc <> blank_Template.Ult_Acc Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= "ult_acc = '" & Template.Ult_Acc & "'"
                    Else
                        Sql_Where &= String.Format(" and ult_acc = '{0}'", Template.Ult_Acc)
                    End If
                End If
                If Template.Ult_Pasw.Trim.ToUpper <> blank_Template.Ult_Pasw.Trim.ToUpper Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= String.Format("ult_pasw = '{0}'", ModFunciones.sqlEscape(Template.Ult_Pasw))
                    Else
                        Sql_Where &= String.Format(" and ult_pasw = '{0}'", ModFunciones.sqlEscape(Template.Ult_Pasw))
                    End If
                End If
                If String.Compare(Template.Version, blank_Template.Version, True) <> 0 Then
                    If Sql_Where.Trim = String.Empty Then
                        Sql_Where &= String.Format("version = '{0}'", ModFunciones.sqlEscape(Template.Version))
                    Else
                        Sql_Where &= String.Format(" and version = '{0}'", ModFunciones.sqlEscape(Template.Version))
                    End If
                End If

                If Sql_Where.Trim <> String.Empty Then Sql_Where = " where " & Sql_Where
                ' Only these two columns are read back, which saves the per-row reload that FindBy
                ' performs.
                Dim tmp As String = "select cve_doc, desc_doc from dbConf_Doc " & Sql_Where
                Dim tbl As DataTable = SqlHelper.ExecuteDatatable(tmp, CONFIG.SystemConnectionString)
                If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 Then
                    Dim Templates As New List(Of CLS_CONF_DOC)
                    For Each dr As DataRow In tbl.Rows
                        ' Only Cve_Doc and Desc_Doc are set. Estatus stays 'A' and Ult_Acc stays
                        ' Today, whatever the stored row holds.
                        Dim item As New CLS_CONF_DOC
                        item.Cve_Doc = CInt(dr("cve_doc"))
                        item.Desc_Doc = dr("desc_doc").ToString.Trim
                        Templates.Add(item)
                    Next
                    result = Templates.ToArray
                End If
            Else
                Console.WriteLine("El objeto que se recibió no contiene referencia a objeto Conf_Doc")
            End If
        Catch ex As Exception
            Throw New Exception(
                String.Format(
                    "Error en la función CLS_CONF_DOC.SimpleHelp_FindBy({0}): {1}",
                    ex.TargetSite.Name,
                    ex.Message
                    )
            )
        End Try

        Return result
    End Function
    ''' <summary>
    ''' Lists active top-level templates from dbConf_Doc together with active rows from DBCONF_BLOQ
    ''' that have PROJECTID &gt; 0, as one table with the columns cve_doc, desc_doc and tipo_doc.
    ''' </summary>
    Public Shared Function GetSimpleHelpTable() As DataTable
        Dim tbl As DataTable = Nothing
        Try
            ' The CASE turns the numeric tipo_doc into a label, and a tipo_doc outside 0 to 6
            ' gives a NULL label. Each label starts with a two-digit prefix, so sorting by this
            ' column groups rows by category. The DBCONF_BLOQ rows get the 08 label, and their
            ' cve_bloq appears under the cve_doc column.
            Dim query As String = "Select cve_doc, desc_doc, " & _
                "case tipo_doc " & _
                "when 0 then '01_PlantillasDeUsuario' " & _
                "when 1 then '02_PlantillasImp. Excel' " & _
                "when 2 then '03_PlantillasDeLosModulos' " & _
                "when 3 then '04_PlantillasMensuales' when 4 then '05_PlantillasVirtuales' when 5 then '06_Workspace' when 6 then '07_PlantillasInternas' end as tipo_doc " & _
                "from dbconf_doc where estatus = 'A' and plantillapadre = 0 " & _
                "UNION ALL " & _
                "SELECT CVE_BLOQ AS cve_doc, DES_BLOQ AS desc_doc, '08_PantillasDeBooksExternos' AS tipo_doc " & _
                "FROM DBCONF_BLOQ " & _
                "WHERE PROJECTID > 0 " & _
                "AND ESTATUS = 'A';"
            ' UNION ALL keeps duplicates, so a key number can appear once from each table with
            ' different meanings.
            tbl = SqlHelper.ExecuteDatatable(query, CONFIG.SystemConnectionString)
        Catch ex As Exception
            ' The message is written to the console and the exception is thrown again to the
            ' caller, so callers still see the failure.
            Console.WriteLine("CLS_CONF_DOC.GetSimpleHelpTable: " & ex.Message)
            Throw ex
        End Try

        Return tbl
    End Function
#End Region

End Class
End Namespace
