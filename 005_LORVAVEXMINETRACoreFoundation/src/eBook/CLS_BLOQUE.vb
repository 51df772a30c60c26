' Loads one book's configuration by joining dbCONF_BLOQ, dbMAESTRA and an optional dbFILESATTACH
' row, keeps that row in a cached DataTable, and copies its columns into private fields that the
' public properties expose. Most other members read the cached row (TAB_ENC, TAB_DET,
' es_AreaTrabajo, the template field lists), so GetDatosBloque or the keyed constructor must run
' first; otherwise those members show a message box and return empty, False or Nothing. insert
' writes the fields back as a new row, while delete and deleteLogico remove the book or mark it
' 'D'. refreshWorkSpace rebuilds the TAB_ENC table from a stored report query filled in through a
' filter dialog. Shared helpers look keys up by name, template or table name, and most methods
' catch exceptions, show them and return a default value.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports System.Windows.Forms
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace eBook
''' <summary>
''' Marked obsolete with the error flag set to False, so callers still compile and only get a
''' warning.
''' </summary>
<Obsolete("You MUST not use this routine any more. Use minetra_logic.eBook.cls_book instead.", False)> Public Class CLS_BLOQUE

    ''' <summary>
    ''' Defaults matter: GetDatosBloque overwrites the IsDBNull-guarded fields only for non-null
    ''' columns, so a null column keeps the value set here or by an earlier load.
    ''' </summary>
    Private cve_bloq_ As Integer = 0
    Private des_bloq_ As String = ""
    Private cve_doc_ As Integer = 0
    ''' <summary>
    ''' Now is read when the instance is built; insert ignores this value and stores the server's
    ''' getdate() for FHA_CREA.
    ''' </summary>
    Private fha_crea_ As Date = Now
    Private fha_cierr_ As Date = Now
    Private fol_init_ As Integer = 1
    Private fol_act_ As Integer = 1
    ''' <summary>
    ''' A Char behind a String property: assigning a string keeps only its first character, so
    ''' one-letter codes such as 'A' and 'D' round-trip and longer values are cut.
    ''' </summary>
    Private estatus_ As Char = "A"c
    ''' <summary>
    ''' Read from gUsuario when the object is constructed, so that global must already hold a user
    ''' before any instance is created.
    ''' </summary>
    Private ult_pasw_ As String = gUsuario.Login
    Private ult_acc_ As Date = Now
    Private reporte_ As String = ""
    Private puesto_ As Integer = 0
    ''' <summary>
    ''' getBookType reports "Mensual" for any value other than exactly "No", including the empty
    ''' string a DBNull column becomes on load.
    ''' </summary>
    Private blqxmes_ As String = "No"
    Private repblq_ As String = ""
    Private proopc_ As String = ""
    Private paropc_ As String = ""
    Private proobg_ As String = ""
    Private parobg_ As String = ""
    Private bookvirtual_ As Integer = 0
    Private areatrabajo_ As Boolean = False
    Private interno_ As Boolean = False
    Private excel_ As Boolean = False
    Private relatedFile_ As String = ""


    ''' <summary>
    ''' Cached copy of the joined configuration row. TAB_ENC, TAB_DET, es_AreaTrabajo, es_Virtual,
    ''' GetDescVistas and GetTemplateAndFixedFields each need at least one row here.
    ''' </summary>
    Private dtDatosBloque_ As DataTable

    ''' <summary>
    ''' Five partial values that insert writes back and getDetailDescription turns into a composite
    ''' description when any of them is non-blank.
    ''' </summary>
    Dim partialName1_ As String = ""
    Dim partialName2_ As String = ""
    Dim partialName3_ As String = ""
    Dim partialName4_ As String = ""
    Dim partialName5_ As String = ""
    Dim m_list_id1 As Integer
    Dim m_list_id2 As Integer

    ''' <summary>
    ''' No setter exists; only GetDatosBloque fills this field, and insert writes it back unchanged.
    ''' </summary>
    Private folder_ As String = ""

    Public Property RELATED_FILE As String
        Get
            Return relatedFile_
        End Get
        Set(ByVal value As String)
            relatedFile_ = value
        End Set
    End Property

    ''' <summary>
    ''' Recomputed on every read from the current field values, not from the cached row, so setting
    ''' INTERNO or EXCEL changes it at once.
    ''' </summary>
    Public ReadOnly Property BookType As String
        Get
            Return getBookType()
        End Get
    End Property

    ''' <summary>
    ''' Same column names that sqlCamposENC adds to the TAB_ENC table; the second list matches
    ''' sqlCamposDET apart from the case of IDDET.
    ''' </summary>
    Public EncFixedFields() As String = {"CVE_ENC", "CVE_BLOQ", "NUM_DOC", "FHA_ALTA", "FHA_CAMBIO", "USUARIO", "ULTIMOUSR", "ACTUALIZADO", "NUMDOCPADRE", "BLQPADRE", "CONT_ENC"}
    Public DetFixedFields() As String = {"IDDET", "CVE_BLOQ", "CVE_ENC", "NUM_DOC", "FHA_ALTA", "FHA_CAMBIO", "USUARIO", "ACTUALIZADO", "CONT_DET"}

    ''' <summary>
    ''' Leaves the cache empty. Members that read the loaded row show a message and return empty
    ''' values until GetDatosBloque is called.
    ''' </summary>
    Public Sub New()
        'inicializar clase
    End Sub

    ''' <summary>
    ''' Loads immediately. An unknown key still returns an instance, with an empty cached table and
    ''' default field values, after a message box.
    ''' </summary>
    Public Sub New(ByVal CVE_BLOQ As Integer)
        cve_bloq_ = CVE_BLOQ
        GetDatosBloque(CVE_BLOQ)
    End Sub

    ''' <summary>
    ''' Changing the key does not reload the cache. TAB_ENC and the other row-based members keep
    ''' describing the previously loaded book, while sqlCamposENC, delete and refreshWorkSpace's
    ''' queries use the new key.
    ''' </summary>
    Public Property CVE_BLOQ() As Integer
        Get
            Return cve_bloq_
        End Get
        Set(ByVal value As Integer)
            cve_bloq_ = value
        End Set
    End Property

    Public ReadOnly Property getdtBloque As DataTable
        Get
            Return dtDatosBloque_
        End Get
    End Property

    ''' <summary>
    ''' Read from the cached row rather than a field; with no row it pops a message on every read
    ''' and returns an empty string.
    ''' </summary>
    Public ReadOnly Property TAB_ENC As String
        Get
            If dtDatosBloque_ IsNot Nothing AndAlso dtDatosBloque_.Rows.Count > 0 Then
                Return dtDatosBloque_.Rows(0)("TAB_ENC").ToString.Trim
            Else
                MessageBox.Show("No tengo la información del book.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return ""
            End If
        End Get
    End Property

    Public ReadOnly Property TAB_DET As String
        Get
            If dtDatosBloque_ IsNot Nothing AndAlso dtDatosBloque_.Rows.Count > 0 Then
                Return dtDatosBloque_.Rows(0)("TAB_DET").ToString.Trim
            Else
                MessageBox.Show("No tengo la información del book.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return ""
            End If
        End Get
    End Property

    Public Property DES_BLOQ() As String
        Get
            Return des_bloq_
        End Get
        Set(ByVal value As String)
            ' Only the first 50 characters are kept, so insert never sends a longer description.
            des_bloq_ = Mid(value, 1, 50)
        End Set
    End Property

    Public Property CVE_DOC() As Integer
        Get
            Return cve_doc_
        End Get
        Set(ByVal value As Integer)
            cve_doc_ = value
        End Set
    End Property

    Public Property FHA_CREA() As Date
        Get
            Return fha_crea_
        End Get
        Set(ByVal value As Date)
            fha_crea_ = value
        End Set
    End Property

    Public Property FHA_CIERR() As Date
        Get
            Return fha_cierr_
        End Get
        Set(ByVal value As Date)
            fha_cierr_ = value
        End Set
    End Property

    Public Property FOL_INIT() As Integer
        Get
            Return fol_init_
        End Get
        Set(ByVal value As Integer)
            fol_init_ = value
        End Set
    End Property

    Public Property FOL_ACT() As Integer
        Get
            Return fol_act_
        End Get
        Set(ByVal value As Integer)
            fol_act_ = value
        End Set
    End Property

    Public Property ESTATUS() As String
        Get
            Return estatus_
        End Get
        Set(ByVal value As String)
            estatus_ = value
        End Set
    End Property

    Public Property ULT_PASW() As String
        Get
            Return ult_pasw_
        End Get
        Set(ByVal value As String)
            ult_pasw_ = value
        End Set
    End Property

    Public Property ULT_ACC() As Date
        Get
            Return ult_acc_
        End Get
        Set(ByVal value As Date)
            ult_acc_ = value
        End Set
    End Property

    Public Property REPORTE() As String
        Get
            Return reporte_
        End Get
        Set(ByVal value As String)
            reporte_ = value
        End Set
    End Property

    Public Property PUESTO() As Integer
        Get
            Return puesto_
        End Get
        Set(ByVal value As Integer)
            puesto_ = value
        End Set
    End Property

    Public Property BLQXMES() As String
        Get
            Return blqxmes_
        End Get
        Set(ByVal value As String)
            blqxmes_ = value
        End Set
    End Property

    Public Property REPBLQ() As String
        Get
            Return repblq_
        End Get
        Set(ByVal value As String)
            repblq_ = value
        End Set
    End Property

    Public Property PROOPC() As String
        Get
            Return proopc_
        End Get
        Set(ByVal value As String)
            proopc_ = value
        End Set
    End Property

    Public Property PAROPC() As String
        Get
            Return paropc_
        End Get
        Set(ByVal value As String)
            paropc_ = value
        End Set
    End Property

    Public Property PROOBG() As String
        Get
            Return proobg_
        End Get
        Set(ByVal value As String)
            proobg_ = value
        End Set
    End Property

    Public Property PAROBG() As String
        Get
            Return parobg_
        End Get
        Set(ByVal value As String)
            parobg_ = value
        End Set
    End Property

    Public Property BOOKVIRTUAL() As Integer
        Get
            Return bookvirtual_
        End Get
        Set(ByVal value As Integer)
            bookvirtual_ = value
        End Set
    End Property

    Public Property AREATRABAJO() As Boolean
        Get
            Return areatrabajo_
        End Get
        Set(ByVal value As Boolean)
            areatrabajo_ = value
        End Set
    End Property

    Public Property INTERNO() As Boolean
        Get
            Return interno_
        End Get
        Set(ByVal value As Boolean)
            interno_ = value
        End Set
    End Property

    Public Property EXCEL() As Boolean
        Get
            Return excel_
        End Get
        Set(ByVal value As Boolean)
            excel_ = value
        End Set
    End Property

    Public Property partialName1() As String
        Get
            Return partialName1_
        End Get
        Set(value As String)
            partialName1_ = value
        End Set
    End Property

    Public Property partialName2() As String
        Get
            Return partialName2_
        End Get
        Set(value As String)
            partialName2_ = value
        End Set
    End Property

    Public Property partialName3() As String
        Get
            Return partialName3_
        End Get
        Set(value As String)
            partialName3_ = value
        End Set
    End Property

    Public Property partialName4() As String
        Get
            Return partialName4_
        End Get
        Set(value As String)
            partialName4_ = value
        End Set
    End Property

    Public Property partialName5() As String
        Get
            Return partialName5_
        End Get
        Set(value As String)
            partialName5_ = value
        End Set
    End Property

    Public Property List_id1() As Integer
        Get
            Return m_list_id1
        End Get
        Set(value As Integer)
            m_list_id1 = value
        End Set
    End Property

    Public Property List_id2() As Integer
        Get
            Return m_list_id2
        End Get
        Set(value As Integer)
            m_list_id2 = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the cached row, not areatrabajo_, so setting AREATRABAJO has no effect here until the
    ''' next load. A DBNull column leaves the inner If without a Return, and the Boolean default
    ''' False is returned.
    ''' </summary>
    Public ReadOnly Property es_AreaTrabajo() As Boolean
        Get
            If dtDatosBloque_ IsNot Nothing AndAlso dtDatosBloque_.Rows.Count > 0 Then
                If Not IsDBNull(dtDatosBloque_.Rows(0)("AREATRABAJO")) Then
                    If dtDatosBloque_.Rows(0)("AREATRABAJO") = True Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                MessageBox.Show("No tengo los datos del book " & CStr(cve_bloq_), "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Same pattern as es_AreaTrabajo, but the column must equal 1. Any other non-null value gives
    ''' False, and DBNull also falls through to False.
    ''' </summary>
    Public ReadOnly Property es_Virtual() As Boolean
        Get
            If dtDatosBloque_ IsNot Nothing AndAlso dtDatosBloque_.Rows.Count > 0 Then
                If Not IsDBNull(dtDatosBloque_.Rows(0)("BOOKVIRTUAL")) Then
                    If dtDatosBloque_.Rows(0)("BOOKVIRTUAL") = 1 Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                MessageBox.Show("No tengo los datos del book " & CStr(cve_bloq_), "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Column list that refreshWorkSpace appends with ALTER TABLE ADD. A positive key becomes
    ''' CVE_BLOQ's default: key 42 yields "CVE_BLOQ numeric(9) DEFAULT 42", and with 0 no default is
    ''' emitted. CVE_ENC is an identity column, so rows already in the table get sequential values
    ''' when it is added.
    ''' </summary>
    Public ReadOnly Property sqlCamposENC() As String
        Get
            Return "CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9)" & IIf(cve_bloq_ > 0, " DEFAULT " & CStr(cve_bloq_), "") & ", NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO char(50), ULTIMOUSR char(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1) "
        End Get
    End Property

    ''' <summary>
    ''' Same default rule for CVE_BLOQ as sqlCamposENC, applied to the column set listed in
    ''' DetFixedFields.
    ''' </summary>
    Public ReadOnly Property sqlCamposDET() As String
        Get
            Return "idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9)" & IIf(cve_bloq_ > 0, " DEFAULT " & CStr(cve_bloq_), "") & ", CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1)"
        End Get
    End Property

    Public ReadOnly Property folder() As String
        Get
            Return Me.folder_
        End Get
    End Property

    ''' <summary>
    ''' Loads the book's configuration and mirrors it into the backing fields. A key of zero or less
    ''' only updates cve_bloq_ and leaves the cache and all other fields as they were.
    ''' </summary>
    Public Sub GetDatosBloque(ByVal CVE_BLOQ As Integer)

        Dim dtResult As New DataTable
        Try
            cve_bloq_ = CVE_BLOQ
            If cve_bloq_ > 0 Then
                ' The cache is replaced with an empty table first. After a failed or empty lookup
                ' it then has zero rows, so the row-based members report missing data instead of
                ' describing an earlier book.
                dtDatosBloque_ = New DataTable("DatosBloque")
                If dtDatosBloque_ IsNot Nothing Then
                    dtDatosBloque_.Clear()
                End If
                Dim tmpRow As DataRow
                ' dbMAESTRA provides TAB_ENC and TAB_DET, as getCveBloqfromTableName's query
                ' shows. The outer join adds FILENAME only when an attachment exists for this
                ' book; several attachments produce several rows, of which only the first is used.
                Dim sec As String = "SELECT f.FILENAME, CONFBLOQ.*, MAESTRA.* FROM dbCONF_BLOQ CONFBLOQ INNER JOIN dbMAESTRA MAESTRA ON CONFBLOQ.CVE_BLOQ = MAESTRA.CVE_BLOQ left outer join dbFILESATTACH f ON CONFBLOQ.cve_bloq=f.idsec and f.programsec='dbCONF_BLOQ' WHERE  CONFBLOQ.CVE_BLOQ = " & cve_bloq_

                Dim conn As SqlClient.SqlConnection
                Dim dataadapter As SqlDataAdapter
                Dim cmd As SqlClient.SqlCommand

                conn = New SqlClient.SqlConnection(CONFIG.CONN_STRING_BOOK)
                conn.Open()

                cmd = New SqlClient.SqlCommand
                cmd.Connection = conn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sec

                dataadapter = New SqlDataAdapter(cmd)
                dataadapter.Fill(dtResult)
                conn.Close()

                ' Only the first row counts. IsDBNull-guarded columns keep their earlier value
                ' when null, and the ToString().Trim() columns turn DBNull into an empty string.
                If dtResult.Rows.Count > 0 Then
                    tmpRow = dtResult.Rows(0)
                    dtDatosBloque_ = dtResult.Copy()

                    des_bloq_ = tmpRow.Item("DES_BLOQ").ToString.Trim()
                    If Not IsDBNull(tmpRow.Item("CVE_DOC")) Then cve_doc_ = tmpRow.Item("CVE_DOC")
                    If Not IsDBNull(tmpRow.Item("FHA_CREA")) Then fha_crea_ = tmpRow.Item("FHA_CREA")
                    If Not IsDBNull(tmpRow.Item("FOL_INIT")) Then fol_init_ = tmpRow.Item("FOL_INIT")
                    If Not IsDBNull(tmpRow.Item("FOL_ACT")) Then fol_act_ = tmpRow.Item("FOL_ACT")
                    ' The trimmed text is narrowed into the Char field, keeping only its first
                    ' character.
                    estatus_ = tmpRow.Item("ESTATUS").ToString.Trim()
                    ult_pasw_ = tmpRow.Item("ULT_PASW").ToString.Trim()
                    If Not IsDBNull(tmpRow.Item("ULT_ACC")) Then ult_acc_ = tmpRow.Item("ULT_ACC")
                    reporte_ = tmpRow.Item("REPORTE").ToString.Trim()
                    blqxmes_ = tmpRow.Item("BLQXMES").ToString.Trim()
                    repblq_ = tmpRow.Item("REPBLQ").ToString.Trim()
                    proopc_ = tmpRow.Item("PROOPC").ToString.Trim()
                    paropc_ = tmpRow.Item("PAROPC").ToString.Trim()
                    proobg_ = tmpRow.Item("PROOBG").ToString.Trim()
                    parobg_ = tmpRow.Item("PAROBG").ToString.Trim()
                    If Not IsDBNull(tmpRow.Item("BOOKVIRTUAL")) Then bookvirtual_ = tmpRow.Item("BOOKVIRTUAL")
                    If Not IsDBNull(tmpRow.Item("AREATRABAJO")) Then areatrabajo_ = tmpRow.Item("AREATRABAJO")
                    If Not IsDBNull(tmpRow.Item("INTERNO")) Then interno_ = tmpRow.Item("INTERNO")
                    If Not IsDBNull(tmpRow.Item("EXCEL")) Then excel_ = tmpRow.Item("EXCEL")
                    ' Unlike the other guarded fields, a null FILENAME clears relatedFile_, so an
                    ' attachment name from an earlier load does not survive a reload.
                    If Not IsDBNull(tmpRow.Item("FILENAME")) Then relatedFile_ = tmpRow.Item("FILENAME") Else relatedFile_ = ""
                    partialName1_ = tmpRow.Item("PARTIAL1").ToString.Trim()
                    partialName2_ = tmpRow.Item("PARTIAL2").ToString.Trim()
                    partialName3_ = tmpRow.Item("PARTIAL3").ToString.Trim()
                    partialName4_ = tmpRow.Item("PARTIAL4").ToString.Trim()
                    partialName5_ = tmpRow.Item("PARTIAL5").ToString.Trim()
                    If Not IsDBNull(tmpRow.Item("list_id1")) Then m_list_id1 = tmpRow.Item("list_id1")
                    If Not IsDBNull(tmpRow.Item("list_id2")) Then m_list_id2 = tmpRow.Item("list_id2")
                    folder_ = tmpRow.Item("FOLDER").ToString.Trim()
                Else
                    MessageBox.Show("No encuentro la información del book " & CVE_BLOQ & ".", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception
            ' The exception is shown and swallowed. The cache can be left empty and the fields
            ' partly updated.
            MessageBox.Show("Error en la función GetDatosBloque(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the dbCONF_DOC rows whose PLANTILLAPADRE equals this book's CVE_DOC. It returns
    ''' Nothing when the cache is empty, when CVE_DOC is zero or negative (the If falls through
    ''' without a result), and after an error.
    ''' </summary>
    Public Function GetDescVistas() As DataTable

        Dim dtResult As New DataTable
        Try
            If Me.dtDatosBloque_ IsNot Nothing AndAlso Me.dtDatosBloque_.Rows.Count > 0 Then
                ' Uses the cve_doc_ field, so a value set through CVE_DOC after loading takes
                ' effect here; GetTemplateAndFixedFields reads the cached row instead.
                Dim iDoc = Me.CVE_DOC
                If iDoc > 0 Then
                    Dim sec As String = "SELECT CVE_DOC, DESC_DOC FROM dbCONF_DOC WHERE PLANTILLAPADRE = " & iDoc

                    Dim conn As SqlClient.SqlConnection
                    Dim dataadapter As SqlDataAdapter
                    Dim cmd As SqlClient.SqlCommand

                    conn = New SqlClient.SqlConnection(CONFIG.CONN_STRING_BOOK)
                    conn.Open()

                    cmd = New SqlClient.SqlCommand
                    cmd.Connection = conn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sec

                    dataadapter = New SqlDataAdapter(cmd)
                    dataadapter.Fill(dtResult)
                    conn.Close()
                    GetDescVistas = dtResult
                    Exit Function
                End If
            Else
                MessageBox.Show("No tengo los datos del book.", "Precaución", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función GetDescVistas(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Public Function GetAllTemplateFields() As DataTable
        ' Returns the eight fixed TAB_ENC columns first, then the template fields.
        Return GetTemplateAndFixedFields(True)
    End Function

    Public Function GetCamposPlantilla() As DataTable

        ' Returns the template fields only, without the eight fixed rows.
        Return GetTemplateAndFixedFields(False)

    End Function

    ''' <summary>
    ''' Returns the template fields whose TIPOSEC equals tipo_Sec, with GetCamposPlantilla's
    ''' columns. The result is Nothing when the template has no fields or loading fails, and an
    ''' empty table when no field matches.
    ''' </summary>
    Public Function getSectionFields(ByVal tipo_Sec As String) As DataTable
        Dim dtResult As DataTable = Nothing
        Dim dtAllCampos As DataTable = Nothing
        getSectionFields = Nothing
        Try
            dtAllCampos = GetCamposPlantilla()
            If dtAllCampos IsNot Nothing AndAlso dtAllCampos.Rows.Count > 0 Then
                ' Clone copies only the schema, so ImportRow can add the matching rows with their
                ' values.
                dtResult = dtAllCampos.Clone()
                ' The section code is placed inside quotes in a DataTable filter expression, so
                ' "D" becomes TIPOSEC = 'D'. CurrentRows leaves deleted rows out.
                Dim drRows() = dtAllCampos.Select("TIPOSEC = '" & tipo_Sec & "'", "", DataViewRowState.CurrentRows)
                For Each dr In drRows
                    dtResult.ImportRow(dr)
                Next
            End If
            Return dtResult

        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_BLOQUE.getSectionFields(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Builds one table describing every field of the book's template. With includeFixedFields the
    ''' eight internal columns come first (ID 0, TIPOSEC "E", TIPOCAMPO starting "INTERNO/"),
    ''' followed by key, text and numeric fields, each group in the order its query returns rows.
    ''' ORDEN carries IDX_TAB so callers can sort. Without a cached row it shows a message and
    ''' returns Nothing.
    ''' </summary>
    Public Function GetTemplateAndFixedFields(ByVal includeFixedFields As Boolean) As DataTable

        Dim dtResult As DataTable = Nothing
        Try
            If Me.dtDatosBloque_ IsNot Nothing AndAlso Me.dtDatosBloque_.Rows.Count > 0 Then
                'Hay 3 tipos de campos: clave, numerico y texto. Cada uno, tiene un tipo de sección

                dtResult = New DataTable("Campos")
                dtResult.Columns.Add("ID", GetType(Integer))
                ' For template rows NOMBRE is filled from CLAVE, DATO_GEN or DATO_NUM, while
                ' COLUMNA is filled from the source table's own NOMBRE column.
                dtResult.Columns.Add("NOMBRE", GetType(String))
                dtResult.Columns.Add("COLUMNA", GetType(String))
                dtResult.Columns.Add("TIPOSEC", GetType(String))
                dtResult.Columns.Add("TIPOCAMPO", GetType(String))
                dtResult.Columns.Add("MULTIPLE", GetType(Integer))
                dtResult.Columns.Add("ORDEN", GetType(Integer))
                dtResult.Columns.Add("HOURTYPE", GetType(String))
                ' Each Fill adds a separately named table (Clave, Texto, Numero) to this DataSet,
                ' so the three result sets do not mix.
                Dim dsCampos As New DataSet("Campos")

                Dim dr As DataRow

                If includeFixedFields Then
                    dr = dtResult.NewRow
                    dr.Item("ID") = 0
                    dr.Item("NOMBRE") = "Folio"
                    dr.Item("COLUMNA") = "NUM_DOC"
                    dr.Item("TIPOSEC") = "E"
                    dr.Item("TIPOCAMPO") = "INTERNO/NUMERO"
                    dr.Item("MULTIPLE") = 0
                    dr.Item("ORDEN") = 0
                    dr.Item("HOURTYPE") = "No"
                    dtResult.Rows.Add(dr)

                    dr = dtResult.NewRow
                    dr.Item("ID") = 0
                    dr.Item("NOMBRE") = "FechaAlta"
                    dr.Item("COLUMNA") = "FHA_ALTA"
                    dr.Item("TIPOSEC") = "E"
                    dr.Item("TIPOCAMPO") = "INTERNO/FECHA"
                    dr.Item("MULTIPLE") = 0
                    dr.Item("ORDEN") = 0
                    dr.Item("HOURTYPE") = "No"
                    dtResult.Rows.Add(dr)

                    dr = dtResult.NewRow
                    dr.Item("ID") = 0
                    dr.Item("NOMBRE") = "FechaCambio"
                    dr.Item("COLUMNA") = "FHA_CAMBIO"
                    dr.Item("TIPOSEC") = "E"
                    dr.Item("TIPOCAMPO") = "INTERNO/FECHA"
                    dr.Item("MULTIPLE") = 0
                    dr.Item("ORDEN") = 0
                    dr.Item("HOURTYPE") = "No"
                    dtResult.Rows.Add(dr)

                    dr = dtResult.NewRow
                    dr.Item("ID") = 0
                    dr.Item("NOMBRE") = "IniUsuario"
                    dr.Item("COLUMNA") = "USUARIO"
                    dr.Item("TIPOSEC") = "E"
                    dr.Item("TIPOCAMPO") = "INTERNO/TEXTO"
                    dr.Item("MULTIPLE") = 0
                    dr.Item("ORDEN") = 0
                    dr.Item("HOURTYPE") = "No"
                    dtResult.Rows.Add(dr)

                    dr = dtResult.NewRow
                    dr.Item("ID") = 0
                    dr.Item("NOMBRE") = "UltimoUsuario"
                    dr.Item("COLUMNA") = "ULTIMOUSR"
                    dr.Item("TIPOSEC") = "E"
                    dr.Item("TIPOCAMPO") = "INTERNO/TEXTO"
                    dr.Item("MULTIPLE") = 0
                    dr.Item("ORDEN") = 0
                    dr.Item("HOURTYPE") = "No"
                    dtResult.Rows.Add(dr)

                    dr = dtResult.NewRow
                    dr.Item("ID") = 0
                    dr.Item("NOMBRE") = "ClaveBloque"
                    dr.Item("COLUMNA") = "CVE_BLOQ"
                    dr.Item("TIPOSEC") = "E"
                    dr.Item("TIPOCAMPO") = "INTERNO/NUMERO"
                    dr.Item("MULTIPLE") = 0
                    dr.Item("ORDEN") = 0
                    dr.Item("HOURTYPE") = "No"
                    dtResult.Rows.Add(dr)

                    dr = dtResult.NewRow
                    dr.Item("ID") = 0
                    dr.Item("NOMBRE") = "BloquePadre"
                    dr.Item("COLUMNA") = "BLQPADRE"
                    dr.Item("TIPOSEC") = "E"
                    dr.Item("TIPOCAMPO") = "INTERNO/NUMERO"
                    dr.Item("MULTIPLE") = 0
                    dr.Item("ORDEN") = 0
                    dr.Item("HOURTYPE") = "No"
                    dtResult.Rows.Add(dr)

                    dr = dtResult.NewRow
                    dr.Item("ID") = 0
                    dr.Item("NOMBRE") = "FolioPadre"
                    dr.Item("COLUMNA") = "NUMDOCPADRE"
                    dr.Item("TIPOSEC") = "E"
                    dr.Item("TIPOCAMPO") = "INTERNO/NUMERO"
                    dr.Item("MULTIPLE") = 0
                    dr.Item("ORDEN") = 0
                    dr.Item("HOURTYPE") = "No"
                    dtResult.Rows.Add(dr)
                End If

                Dim sec As String
                ' One connection serves all three queries; it is closed after the numeric query.
                Dim conn As New SqlClient.SqlConnection(CONFIG.CONN_STRING_BOOK)
                Dim dataadapter As SqlDataAdapter
                Dim cmd As New SqlClient.SqlCommand
                conn.Open()

                cmd.Connection = conn
                cmd.CommandType = CommandType.Text


                'Primero la clave
                sec = "SELECT ID_CVE02, CLAVE, NOMBRE, TIPO_SEC, IDX_TAB FROM dbDOC_CVE02 WHERE CVE_DOC = " & dtDatosBloque_.Rows(0)("CVE_DOC")
                ' CVE_DOC is taken from the cached row, so a change made through the CVE_DOC
                ' property after loading is not seen here.
                cmd.CommandText = sec
                dataadapter = New SqlDataAdapter(cmd)
                dataadapter.Fill(dsCampos, "Clave")
                For Each dr1 As DataRow In dsCampos.Tables("Clave").Rows
                    dr = dtResult.NewRow
                    dr.Item("ID") = dr1.Item("ID_CVE02")
                    dr.Item("NOMBRE") = dr1.Item("CLAVE").ToString.Trim
                    dr.Item("COLUMNA") = dr1.Item("NOMBRE").ToString.Trim
                    dr.Item("TIPOSEC") = dr1.Item("TIPO_SEC").ToString.Trim
                    dr.Item("TIPOCAMPO") = "CLAVE"
                    dr.Item("MULTIPLE") = 0
                    dr.Item("HOURTYPE") = "No"
                    dr.Item("ORDEN") = dr1.Item("IDX_TAB")
                    dtResult.Rows.Add(dr)
                Next

                'Luego los campos de texto
                sec = "SELECT ID_DATO01, DATO_GEN, NOMBRE, TIPO_SEC, F_OBS, MULTIPLE, IDX_TAB, hourtype FROM dbDOC_GRL01 WHERE CVE_DOC = " & dtDatosBloque_.Rows(0)("CVE_DOC")
                cmd.CommandText = sec
                dataadapter = New SqlDataAdapter(cmd)
                dataadapter.Fill(dsCampos, "Texto")
                For Each dr1 As DataRow In dsCampos.Tables("Texto").Rows
                    dr = dtResult.NewRow
                    dr.Item("ID") = dr1.Item("ID_DATO01")
                    dr.Item("NOMBRE") = dr1.Item("DATO_GEN").ToString.Trim
                    dr.Item("COLUMNA") = dr1.Item("NOMBRE").ToString.Trim
                    dr.Item("TIPOSEC") = dr1.Item("TIPO_SEC").ToString.Trim
                    ' An F_OBS of 0 marks a plain text field; any other value is reported as a
                    ' date field.
                    dr.Item("TIPOCAMPO") = IIf(dr1.Item("F_OBS") = 0, "TEXTO", "FECHA")
                    ' A blank value, DBNull (which ToString turns into "") and "0" give 0. Any
                    ' other content, such as "2", gives 1.
                    If dr1.Item("MULTIPLE").ToString.Trim = "" OrElse dr1.Item("MULTIPLE") = "0" Then
                        dr.Item("MULTIPLE") = 0
                    Else
                        dr.Item("MULTIPLE") = 1
                    End If
                    ' Only a true hourtype sets "Si". Otherwise HOURTYPE stays DBNull for text
                    ' rows, while key and numeric rows always get "No".
                    If dr1.Item("hourtype") Then dr.Item("HOURTYPE") = "Si"

                    dr.Item("ORDEN") = dr1.Item("IDX_TAB")
                    dtResult.Rows.Add(dr)
                Next

                'Y por último los numéricos
                sec = "SELECT ID_NUM, DATO_NUM, NOMBRE, TIPO_SEC, IDX_TAB FROM dbDOC_NUM03 WHERE CVE_DOC = " & dtDatosBloque_.Rows(0)("CVE_DOC")
                cmd.CommandText = sec
                dataadapter = New SqlDataAdapter(cmd)
                dataadapter.Fill(dsCampos, "Numero")
                conn.Close()
                For Each dr1 As DataRow In dsCampos.Tables("Numero").Rows
                    dr = dtResult.NewRow
                    dr.Item("ID") = dr1.Item("ID_NUM")
                    dr.Item("NOMBRE") = dr1.Item("DATO_NUM").ToString.Trim
                    dr.Item("COLUMNA") = dr1.Item("NOMBRE").ToString.Trim
                    dr.Item("TIPOSEC") = dr1.Item("TIPO_SEC").ToString.Trim
                    dr.Item("TIPOCAMPO") = "NUMERO"
                    dr.Item("MULTIPLE") = 0
                    dr.Item("HOURTYPE") = "No"
                    dr.Item("ORDEN") = dr1.Item("IDX_TAB")
                    dtResult.Rows.Add(dr)
                Next
                GetTemplateAndFixedFields = dtResult
            Else
                MessageBox.Show("No tengo la información del book.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function
            End If

        Catch ex As Exception
            ' The message names GetCamposPlantilla, whichever public wrapper was called.
            MessageBox.Show("Error en la función GetCamposPlantilla(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Inserts the current field values as a new book and returns its new key. Nothing is sent
    ''' unless the description is non-blank and CVE_DOC is positive; otherwise the function returns
    ''' 0. cve_bloq_ is not updated with the new key.
    ''' </summary>
    Public Function insert() As Integer

        Try
            If des_bloq_.Trim <> String.Empty AndAlso cve_doc_ > 0 Then
                ' IF NOT EXISTS skips the insert when an active ('A') book already has this
                ' description. SCOPE_IDENTITY then yields NULL and the method returns 0. Text
                ' values have apostrophes doubled, FHA_CREA and ULT_ACC use the server clock, and
                ' the three Boolean flags are written as 1 or 0.
                Dim sSQL As String = "IF NOT EXISTS(SELECT CVE_BLOQ FROM dbCONF_BLOQ WHERE DES_BLOQ = '" & Replace(des_bloq_, "'", "''") & "' AND ESTATUS = 'A') " & _
                " INSERT INTO dbCONF_BLOQ (DES_BLOQ, CVE_DOC, FHA_CREA, FOL_INIT, FOL_ACT, ESTATUS, ULT_PASW, ULT_ACC, REPORTE, BLQXMES, REPBLQ, PROOPC, PAROPC, PROOBG, PAROBG, BOOKVIRTUAL, AREATRABAJO, INTERNO, EXCEL,PARTIAL1,PARTIAL2,PARTIAL3,PARTIAL4,PARTIAL5, LIST_ID1, LIST_ID2, FOLDER) VALUES ('" & _
                Replace(des_bloq_, "'", "''") & "', " & _
                cve_doc_ & ", " & _
                "getdate(), " & _
                fol_init_ & ", " & _
                fol_act_ & ", '" & _
                estatus_ & "', '" & _
                Replace(ult_pasw_, "'", "''") & "', " & _
                "getdate(), '" & _
                Replace(reporte_, "'", "''") & "', '" & _
                Replace(blqxmes_, "'", "''") & "', '" & _
                Replace(REPBLQ, "'", "''") & "', '" & _
                Replace(proopc_, "'", "''") & "', '" & _
                Replace(paropc_, "'", "''") & "', '" & _
                Replace(proobg_, "'", "''") & "', '" & _
                Replace(parobg_, "'", "''") & "', " & _
                bookvirtual_ & ", " & _
                IIf(areatrabajo_, 1, 0) & ", " & _
                IIf(interno_, 1, 0) & "," & _
                IIf(excel_, 1, 0) & ",'" & _
                Replace(partialName1_, "'", "''") & "','" & _
                Replace(partialName2_, "'", "''") & "','" & _
                Replace(partialName3_, "'", "''") & "','" & _
                Replace(partialName4_, "'", "''") & "','" & _
                Replace(partialName5_, "'", "''") & "', " & _
                m_list_id1 & ", " & _
                m_list_id2 & ",'" & _
                Replace(folder_, "'", "''") & "');" & _
                "SELECT SCOPE_IDENTITY() As 'Identity'"

                Dim newId As Object = SqlHelper.ExecuteScalar(sSQL, CONFIG.CONN_STRING_BOOK)
                ' Covers both a skipped insert and an empty scalar. Otherwise the numeric identity
                ' is converted to Integer on return.
                If newId Is Nothing OrElse IsDBNull(newId) Then Return 0
                Return newId
            End If

        Catch ex As Exception
            ' Exit Function leaves the Integer default, so an error returns 0 after the message.
            MessageBox.Show("Error en el método insert: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Removes the dbCONF_BLOQ row for a positive key and touches no other table, unlike
    ''' deleteLogico. A key of zero or less does nothing.
    ''' </summary>
    Public Sub delete()
        Dim sSQL As String
        Dim isOK As Integer = 0
        Try
            If cve_bloq_ > 0 Then
                sSQL = "DELETE FROM dbCONF_BLOQ WHERE CVE_BLOQ = " & cve_bloq_
                isOK = SqlHelper.ExecuteScalar(sSQL, CONFIG.CONN_STRING_BOOK)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en el método deleteAttachment: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Soft delete in one batch: it removes the book's dbExcelImportConf rows and sets status 'D'
    ''' on its dbconf_reportes rows (matched on tablero) and on the book itself.
    ''' </summary>
    Public Sub deleteLogico()
        Dim sSQL As String
        Dim isOK As Integer = 0
        Try
            If cve_bloq_ > 0 Then
                ' After this, name lookups that exclude 'D' no longer find the book. insert's
                ' duplicate check only considers 'A' rows, so the same description can be used
                ' again.
                sSQL = "delete from dbExcelImportConf where cve_bloq=" & CVE_BLOQ & ";update dbconf_reportes set estatus = 'D' where tablero = " & cve_bloq_ & "; UPDATE dbCONF_BLOQ SET ESTATUS = 'D' WHERE CVE_BLOQ = " & cve_bloq_
                isOK = SqlHelper.ExecuteScalar(sSQL, CONFIG.CONN_STRING_BOOK)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en el método deleteLogico: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the key of the first non-'D' book whose description equals the trimmed name. It
    ''' returns 0 when none exists or the name is blank. A Nothing name throws at Trim, shows the
    ''' error message and also yields 0.
    ''' </summary>
    Public Function GetBloquebyNombre(ByVal NomBloque As String) As Integer
        Dim dtResult As New DataTable
        Dim tmpRow As DataRow
        Try
            If NomBloque.Trim <> String.Empty Then
                Dim sSQL As String = "SELECT CVE_BLOQ FROM dbCONF_BLOQ WHERE DES_BLOQ = @nomBloque and ESTATUS <> 'D'"

                Dim conn As SqlClient.SqlConnection
                Dim dataadapter As SqlDataAdapter
                Dim cmd As SqlClient.SqlCommand

                conn = New SqlClient.SqlConnection(CONFIG.CONN_STRING_BOOK)
                conn.Open()

                cmd = New SqlClient.SqlCommand
                cmd.Connection = conn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sSQL
                ' The name goes in as a parameter, so apostrophes need no doubling here.
                cmd.Parameters.AddWithValue("@nomBloque", NomBloque.Trim)

                dataadapter = New SqlDataAdapter(cmd)
                dataadapter.Fill(dtResult)
                conn.Close()
                If dtResult.Rows.Count > 0 Then
                    tmpRow = dtResult.Rows(0)
                    If Not IsDBNull(tmpRow.Item("CVE_BLOQ")) Then
                        GetBloquebyNombre = tmpRow.Item("CVE_BLOQ")
                    Else
                        GetBloquebyNombre = 0
                    End If
                Else
                    GetBloquebyNombre = 0
                End If
            Else
                GetBloquebyNombre = 0
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función GetBloquebyNombre(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first dbCONF_DOC key whose DESC_DOC equals the trimmed name, or 0. No status
    ''' filter is applied, and an error also yields 0 after the message.
    ''' </summary>
    Public Function GetPlantillabyNombre(ByVal NomPlantilla As String) As Integer
        Dim dtResult As New DataTable
        Dim tmpRow As DataRow
        Try
            Dim sSQL As String = "SELECT CVE_DOC FROM dbCONF_DOC WHERE DESC_DOC = @nomPlantilla"

            Dim conn As SqlClient.SqlConnection
            Dim dataadapter As SqlDataAdapter
            Dim cmd As SqlClient.SqlCommand

            conn = New SqlClient.SqlConnection(CONFIG.CONN_STRING_BOOK)
            conn.Open()

            cmd = New SqlClient.SqlCommand
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sSQL
            cmd.Parameters.AddWithValue("@nomPlantilla", NomPlantilla.Trim)

            dataadapter = New SqlDataAdapter(cmd)
            dataadapter.Fill(dtResult)
            If dtResult.Rows.Count > 0 Then
                tmpRow = dtResult.Rows(0)
                If Not IsDBNull(tmpRow.Item("CVE_DOC")) Then
                    GetPlantillabyNombre = tmpRow.Item("CVE_DOC")
                Else
                    GetPlantillabyNombre = 0
                End If
            Else
                GetPlantillabyNombre = 0
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función GetBloquebyNombre(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Public Sub refreshWorkSpace()
        ' Rebuilds without the ModifyQuery rewriting step.
        refreshWorkSpace(False)
    End Sub

    ''' <summary>
    ''' Rebuilds the TAB_ENC table from the first report whose TABLERO is this book. The stored SQL
    ''' is reassembled, optionally rewritten, filled with values from a filter dialog and run as
    ''' SELECT ... INTO after the old table is dropped. Any copied identity column is turned into a
    ''' plain column, then sqlCamposENC's columns are added and initialized. Books that fail
    ''' es_AreaTrabajo, or have no report, return immediately.
    ''' </summary>
    Public Sub refreshWorkSpace(ByVal BookReplacement As Boolean)
        Dim dtRep As DataTable
        Dim sSQL As String
        Dim isOK As Integer
        Dim strCon As String
        Dim dt As DataTable
        Dim conn As SqlClient.SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand
        Dim dataadapter As SqlDataAdapter
        Dim da As New CLS_DATA(CONFIG.CONN_STRING_BOOK)
        Dim dtVar As DataTable
        Try
            ' es_AreaTrabajo reads the cached row, so GetDatosBloque must have run; otherwise a
            ' message appears and the method exits.
            If Not es_AreaTrabajo Then
                Exit Sub
            End If
            sSQL = "SELECT * FROM dbCONF_REPORTES WHERE TABLERO = " & CVE_BLOQ
            dtRep = SqlHelper.ExecuteDatatable(sSQL, CONFIG.CONN_STRING_BOOK)
            If dtRep Is Nothing OrElse dtRep.Rows.Count = 0 Then

                Exit Sub
            End If
            ' DoEvents lets the form repaint between the long database steps.
            Application.DoEvents()
            ' The query is split across SENTENCIASQL, SENTENCIASQL2 and SENTENCIASQL3,
            ' concatenated with blank parts skipped, and every # becomes an apostrophe. "SELECT a
            ' FROM t WHERE b = #X#" becomes "SELECT a FROM t WHERE b = 'X'".
            strCon = Replace(dtRep.Rows(0).Item("SENTENCIASQL").ToString.Trim & IIf(dtRep.Rows(0).Item("SENTENCIASQL2").ToString.Trim <> String.Empty, dtRep.Rows(0).Item("SENTENCIASQL2").ToString.Trim, "") & IIf(dtRep.Rows(0).Item("SENTENCIASQL3").ToString.Trim <> String.Empty, dtRep.Rows(0).Item("SENTENCIASQL3").ToString.Trim, ""), "#", "'")
            If BookReplacement Then
                Dim strNew As String
                strNew = ModifyQuery(strCon, dtRep.Rows(0).Item("CADENA").ToString.Trim, dtRep)
                ' An unchanged result exits before anything is dropped. An empty result keeps the
                ' original query.
                If strNew.Trim = strCon.Trim Then
                    Exit Sub
                ElseIf strNew.Trim <> String.Empty Then
                    strCon = strNew.Trim
                End If
            End If
            ' Loads the variables defined for this report's ID through CLS_DATA, cast to
            ' CLS_SQL_DATA to reach its adapter. The same adapter later writes dtVar back.
            DirectCast(da, CLS_SQL_DATA).SetDataAdapter_("SELECT * FROM dbCONF_VARIABLESX WHERE ID_CONF = " & dtRep.Rows(0).Item("ID"))
            dtVar = New DataTable("Variables")
            DirectCast(da, CLS_SQL_DATA).DataAdapter.Fill(dtVar)
            ' The dialog appears only for reports with variables. Cancelling it abandons the
            ' rebuild before the old table is dropped.
            If dtVar.Rows.Count > 0 Then
                Dim f As New frmFiltros(dtVar)
                f.ShowDialog()
                If Not f.SeleccionOK Then
                    Exit Sub
                Else
                    ' Collapses doubled apostrophes, so a placeholder stored as ''NAME'' becomes
                    ' 'NAME' and matches the quoted form ReplaceFilterLiteral looks for.
                    strCon = Replace(strCon, "''", "'")
                    ' Placeholders are matched with Replace, which compares case-sensitively,
                    ' against the upper-cased filter name, so they must appear in upper case in
                    ' the stored query. Dates are written as yyyyMMdd with the invariant culture,
                    ' whatever the user's regional settings.
                    For Each filtro As CTRL_SELFILTRO In f.pnlAreaTrabajo.Controls
                        If filtro.tipoCampo = "FECHA" OrElse filtro.tipoCampo = "DATETIME" Then
                            strCon = Replace(strCon, filtro.nomFiltro.Trim.ToUpper, filtro.dtpFiltro.Value.ToString("yyyyMMdd", CultureInfo.InvariantCulture))
                        ElseIf filtro.tipoCampo = "CLAVE" OrElse filtro.tipoCampo = "TEXTO" Then
                            strCon = ReplaceFilterLiteral(strCon, filtro.nomFiltro.Trim.ToUpper, filtro.txtFiltro.Text.Trim)
                        Else
                            ' Other filter types are parsed as numbers with the invariant culture.
                            ' "1.5" is inserted unquoted as 1.5. "1,5" fails to parse, because
                            ' Float allows no group separators, and is inserted as the quoted
                            ' literal '1,5'.
                            Dim numValue As Decimal
                            If Decimal.TryParse(filtro.txtFiltro.Text.Trim, NumberStyles.Float, CultureInfo.InvariantCulture, numValue) Then
                                strCon = Replace(strCon, filtro.nomFiltro.Trim.ToUpper, numValue.ToString(CultureInfo.InvariantCulture))
                            Else
                                strCon = ReplaceFilterLiteral(strCon, filtro.nomFiltro.Trim.ToUpper, filtro.txtFiltro.Text.Trim)
                            End If
                        End If
                    Next
                    ' Saving the chosen values is best effort; any failure is ignored and the
                    ' rebuild continues.
                    Try
                        DirectCast(da, CLS_SQL_DATA).DataAdapter.Update(dtVar)
                    Catch
                    End Try
                End If
            End If
            dt = New DataTable("Temp")
            Try
                ' Drops the previous TAB_ENC table if present. A failure here is ignored, and
                ' SELECT INTO is still attempted.
                sSQL = "if exists(select table_name from information_schema.tables where table_name='" & TAB_ENC.Trim & "') DROP TABLE " & TAB_ENC.Trim
                isOK = SqlHelper.ExecuteNonQuery(sSQL, CONFIG.CONN_STRING_BOOK)
            Catch
                'No me importa mucho que por alguna razón no pueda eliminarla, continuo.
            End Try
            ' Inserts INTO before the first whole-word FROM, found case-insensitively, so a FROM
            ' inside a subquery in the column list would be chosen. "SELECT a, b FROM x" with
            ' table T becomes "SELECT a, b  INTO T FROM x;". With no FROM the match index is 0,
            ' INTO lands at the start, and the statement fails into the catch below.
            Dim fromPos As Integer = Regex.Match(strCon.Trim, "\bFROM\b", RegexOptions.IgnoreCase).Index
            sSQL = strCon.Trim.Substring(0, fromPos) & " INTO " & TAB_ENC.Trim & " " & strCon.Trim.Substring(fromPos) & ";" & vbCrLf

            dt.Clear()
            Try
                conn = New SqlClient.SqlConnection(CONFIG.CONN_STRING_BOOK)
                conn.Open()
                cmd = New SqlClient.SqlCommand
                cmd.Connection = conn
                ' Allows up to 999 seconds for the copy.
                cmd.CommandTimeout = 999
                cmd.CommandText = sSQL
                dataadapter = New SqlDataAdapter(cmd)
                ' Fill only executes the SELECT INTO here; no rows come back into dt.
                dataadapter.Fill(dt)
            Catch ex As Exception
                MessageBox.Show("No pudo copiar los datos al área de trabajo: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            ' SELECT INTO carries an identity property over, and SQL Server allows only one
            ' identity column per table. The copied identity must therefore go before sqlCamposENC
            ' adds CVE_ENC as identity.
            sSQL = "SELECT COLUMN_NAME FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = '" & TAB_ENC.Trim & "' AND COLUMNPROPERTY(OBJECT_ID(TABLE_SCHEMA + '.' + TABLE_NAME), COLUMN_NAME, 'isIdentity') = 1;"
            Dim drColIdent As DataTable = SqlHelper.ExecuteDatatable(sSQL, CONFIG.CONN_STRING_BOOK)
            If drColIdent IsNot Nothing AndAlso drColIdent.Rows.Count > 0 Then
                ' Turns the identity column into a plain numeric(9,0): copy it into tmp_<name>,
                ' drop the original, then rename tmp_<name> back. Values and column name survive
                ' without the identity property. Only the first identity column returned is
                ' handled.
                sSQL = "ALTER TABLE " & TAB_ENC.Trim & " ADD tmp_" & drColIdent.Rows(0).Item("COLUMN_NAME").ToString.Trim & " numeric(9,0) ;" & vbCrLf
                isOK = SqlHelper.ExecuteNonQuery(sSQL, CONFIG.CONN_STRING_BOOK)
                sSQL = "UPDATE " & TAB_ENC.Trim & " SET tmp_" & drColIdent.Rows(0).Item("COLUMN_NAME").ToString.Trim & " = " & drColIdent.Rows(0).Item("COLUMN_NAME").ToString.Trim & " ;" & vbCrLf
                isOK = SqlHelper.ExecuteNonQuery(sSQL, CONFIG.CONN_STRING_BOOK)
                sSQL = "ALTER TABLE " & TAB_ENC.Trim & " DROP COLUMN " & drColIdent.Rows(0).Item("COLUMN_NAME").ToString.Trim & " ; "
                isOK = SqlHelper.ExecuteNonQuery(sSQL, CONFIG.CONN_STRING_BOOK)
                sSQL = "EXEC sp_rename '" & TAB_ENC.Trim & ".[tmp_" & drColIdent.Rows(0).Item("COLUMN_NAME").ToString.Trim & "]', '" & drColIdent.Rows(0).Item("COLUMN_NAME").ToString.Trim & "', 'COLUMN' ;" & vbCrLf
                isOK = SqlHelper.ExecuteNonQuery(sSQL, CONFIG.CONN_STRING_BOOK)

            End If

            Application.DoEvents()

            ' Adds the fixed columns through the connection still open from the copy; CVE_ENC
            ' numbers the existing rows as it is created.
            sSQL = "ALTER TABLE " & TAB_ENC.Trim & " ADD " & sqlCamposENC & " ;" & vbCrLf

            cmd.CommandText = sSQL
            dataadapter = New SqlDataAdapter(cmd)
            dt.Clear()
            dataadapter.Fill(dt)

            ' NUM_DOC copies the CVE_ENC just generated, FHA_ALTA gets today's date as yyyyMMdd,
            ' USUARIO the current user's initials, and the parent links 0.
            sSQL = "UPDATE " & TAB_ENC.Trim & " SET CVE_BLOQ = " & CVE_BLOQ & ", NUM_DOC = CVE_ENC, FHA_ALTA = '" & Now.ToString("yyyyMMdd", CultureInfo.InvariantCulture) & "', USUARIO = '" & gUsuario.Iniciales & "', NUMDOCPADRE = 0, BLQPADRE = 0, CONT_ENC = 1"
            isOK = SqlHelper.ExecuteNonQuery(sSQL, CONFIG.CONN_STRING_BOOK)

            Application.DoEvents()

        Catch ex As Exception
            MessageBox.Show("Error en la función refreshWorkSpace(" & ex.TargetSite.Name & "): " & ex.Message & vbCrLf & ex.StackTrace, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Closes the connection opened for SELECT INTO and reused for ALTER TABLE, on success
            ' and on error alike.
            If conn IsNot Nothing Then conn.Close()
            Application.DoEvents()
        End Try

    End Sub

    ''' <summary>
    ''' Puts text into the query as a quoted literal with apostrophes doubled. The quoted form of
    ''' the placeholder is replaced first so it is not quoted twice, then any bare occurrences. With
    ''' filter NAME and text a'b, both 'NAME' and NAME become 'a''b'.
    ''' </summary>
    Private Shared Function ReplaceFilterLiteral(ByVal query As String, ByVal filterName As String, ByVal text As String) As String
        Dim literal As String = "'" & Replace(text, "'", "''") & "'"
        query = Replace(query, "'" & filterName & "'", literal)
        Return Replace(query, filterName, literal)
    End Function

    ''' <summary>
    ''' Returns every dbconf_reportes row whose tablero is this book's key; refreshWorkSpace uses
    ''' the first of these. It needs CONFIG with a non-empty connection string and a loaded book
    ''' that passes es_AreaTrabajo; otherwise it shows a message and returns Nothing.
    ''' </summary>
    Public Function getWorkSpaceReportTable() As DataTable
        Dim ds As DataTable = Nothing
        Try
            If CONFIG IsNot Nothing AndAlso CONFIG.CONN_STRING_BOOK <> String.Empty Then
                If Me.es_AreaTrabajo Then
                    Dim sSQL As String = "select * from dbconf_reportes where tablero = " & cve_bloq_
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable(sSQL, CONFIG.CONN_STRING_BOOK)
                    getWorkSpaceReportTable = dt
                Else
                    MessageBox.Show("Este bloque no está configurado como área de trabajo.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Function
                End If
            Else
                MessageBox.Show("No se recibió correctamente el objeto con el string de conexión (LORVAVEX.PROCNASA.CONFIG)", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_BLOQUE.getWorkSpaceReportTable(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Returns True when an active book has exactly this description, passed untrimmed as a
    ''' parameter. A blank name shows a message and returns False; an error returns the default
    ''' False.
    ''' </summary>
    Private Function ValidaNombreExiste(ByVal NombreBloque As String) As Boolean
        Dim dtResult As New DataTable
        Try
            If NombreBloque.Trim <> String.Empty Then
                Dim sSQL As String = "SELECT ID FROM dbCONF_BLOQ WHERE DES_BLOQ = @nombreBloque AND ESTATUS = 'A'"

                Dim conn As SqlClient.SqlConnection
                Dim dataadapter As SqlDataAdapter
                Dim cmd As SqlClient.SqlCommand

                conn = New SqlClient.SqlConnection(CONFIG.CONN_STRING_BOOK)
                conn.Open()

                cmd = New SqlClient.SqlCommand
                cmd.Connection = conn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sSQL
                cmd.Parameters.AddWithValue("@nombreBloque", NombreBloque)

                dataadapter = New SqlDataAdapter(cmd)
                dataadapter.Fill(dtResult)

                If dtResult.Rows.Count > 0 Then
                    Return True
                Else
                    Return False
                End If

            Else
                MessageBox.Show("El nombre de book está vacío", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función ValidaNombre(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Later checks overwrite earlier ones, so the priority is Mensual, Virtual, Area de Trabajo,
    ''' Interno, Imp. Excel, then Normal. excel_ True, interno_ True and blqxmes_ "No" give
    ''' "Interno"; the same flags with blqxmes_ "" give "Mensual".
    ''' </summary>
    Private Function getBookType() As String
        getBookType = "Normal"
        If excel_ Then
            getBookType = "Imp. Excel"
        End If
        If interno_ Then
            getBookType = "Interno"
        End If
        If areatrabajo_ Then
            getBookType = "Area de Trabajo"
        End If
        If bookvirtual_ = 1 Then
            getBookType = "Virtual"
        End If
        If blqxmes_ <> "No" Then
            getBookType = "Mensual"
        End If
    End Function

    ''' <summary>
    ''' Builds a description from the five partial values. Each non-blank value is looked up in the
    ''' table CLS_TAB_EST names for the matching configuration row, and the found columns are
    ''' joined: "-" between parts and "/" between columns, as in "A/x-B/y". With no partial values,
    ''' no configuration rows or no match it returns DES_BLOQ; on error it returns Nothing.
    ''' </summary>
    Public Function getDetailDescription() As String
        Dim dt As DataTable
        Dim objTabla As CLS_TAB_EST
        Dim sSQL As String
        Dim strWhere As String = ""
        Dim VAlHelper As String = ""
        Dim dtTabla As DataTable
        Dim strSelect As String = ""
        Dim strDesc As String = ""

        getDetailDescription = Nothing
        Try
            ' The concatenation only tests whether at least one partial value is non-blank.
            VAlHelper = partialName1_ & partialName2_ & partialName3_ & partialName4_ & partialName5_

            If VAlHelper.Trim <> String.Empty Then

                ' Configuration rows are fetched for the cve_doc_ field, not the cached row.
                dt = CLS_CONFIGIMPORTEXCEL.getConfigTable2(Me.cve_doc_)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

                    ' j selects both the partial value and row j of the configuration table. A
                    ' non-blank partialName(j+1) needs at least j+1 rows; fewer rows make Rows(j)
                    ' throw, and the catch returns Nothing.
                    For j As Integer = 0 To 4
                        If j = 0 Then
                            VAlHelper = partialName1_
                        ElseIf j = 1 Then
                            VAlHelper = partialName2_
                        ElseIf j = 2 Then
                            VAlHelper = partialName3_
                        ElseIf j = 3 Then
                            VAlHelper = partialName4_
                        ElseIf j = 4 Then
                            VAlHelper = partialName5_
                        End If

                        If VAlHelper.Trim <> String.Empty Then
                            ' HELPID from row j selects the lookup definition. CAMPO1 and TABNOM
                            ' must both be non-blank, or this part is skipped.
                            objTabla = New CLS_TAB_EST(dt.Rows(j).Item("HELPID"))
                            If objTabla.CAMPO1.Trim <> String.Empty AndAlso objTabla.TABNOM.Trim <> String.Empty Then

                                ' Column and table names are bracketed. CAMPO2 to CAMPO4 are added
                                ' only when non-blank.
                                sSQL = "select [" & objTabla.CAMPO1 & "]" & _
                                           IIf(objTabla.CAMPO2.Trim <> String.Empty, ", [" & objTabla.CAMPO2 & "]", "") & _
                                           IIf(objTabla.CAMPO3.Trim <> String.Empty, ", [" & objTabla.CAMPO3 & "]", "") & _
                                           IIf(objTabla.CAMPO4.Trim <> String.Empty, ", [" & objTabla.CAMPO4 & "]", "") & _
                                           " from [" & objTabla.TABNOM & "]"


                                ' The condition 1 > 2 is never true, so only the column schema
                                ' comes back; it is used just to read CAMPO1's type.
                                dtTabla = SqlHelper.ExecuteDatatable(sSQL & " where 1 > 2", CONFIG.CONN_STRING_BOOK)
                                If dtTabla IsNot Nothing AndAlso dtTabla.Columns.Count > 0 Then
                                    ' Both branches build the same clause. The value is compared
                                    ' as a quoted literal with apostrophes doubled, and only rows
                                    ' with num_doc > 0 qualify.
                                    If GetType(String).Equals(dtTabla.Columns(objTabla.CAMPO1).DataType) OrElse GetType(Date).Equals(dtTabla.Columns(objTabla.CAMPO1).DataType) Then
                                        strWhere = " where [" & objTabla.CAMPO1 & "] = '" & Replace(VAlHelper, "'", "''") & "' and num_doc > 0"
                                    Else
                                        strWhere = " where [" & objTabla.CAMPO1 & "] = '" & Replace(VAlHelper, "'", "''") & "' and num_doc > 0"

                                    End If
                                End If

                                strSelect = sSQL & strWhere

                                Dim dd = SqlHelper.ExecuteDatatable(strSelect, CONFIG.CONN_STRING_BOOK)
                                If dd IsNot Nothing AndAlso dd.Rows.Count > 0 Then
                                    ' Only the first matching row is used. The "-" separator is
                                    ' added only when earlier parts already produced text.
                                    strDesc = strDesc & IIf(strDesc <> String.Empty, "-", "")
                                    strDesc = strDesc & dd.Rows(0).Item(objTabla.CAMPO1)
                                    If objTabla.CAMPO2 <> String.Empty Then
                                        ' Extra columns are appended with a "/" prefix, and only
                                        ' when the result actually contains them.
                                        If dd.Columns.Contains(objTabla.CAMPO2) Then strDesc = strDesc & "/" & dd.Rows(0).Item(objTabla.CAMPO2)
                                    End If
                                    If objTabla.CAMPO3 <> String.Empty Then
                                        If dd.Columns.Contains(objTabla.CAMPO3) Then strDesc = strDesc & "/" & dd.Rows(0).Item(objTabla.CAMPO3)
                                    End If
                                    If objTabla.CAMPO4 <> String.Empty Then
                                        If dd.Columns.Contains(objTabla.CAMPO4) Then strDesc = strDesc & "/" & dd.Rows(0).Item(objTabla.CAMPO4)
                                    End If
                                End If
                            End If

                        End If
                    Next


                    If strDesc <> String.Empty Then
                        getDetailDescription = strDesc
                        Exit Function
                    End If

                End If
            End If

            ' Fallback used when no partial value produced any text.
            getDetailDescription = Me.des_bloq_

        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_BLOQUE.getDetailDescription(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Returns keys and descriptions of active books sorted by description; Nothing on error.
    ''' </summary>
    Public Shared Function GetAllDescBloques() As DataTable
        Dim dtResult As New DataTable
        GetAllDescBloques = Nothing
        Try
            Dim sSQL As String = "SELECT CVE_BLOQ, DES_BLOQ FROM dbCONF_BLOQ WHERE ESTATUS = 'A' ORDER BY DES_BLOQ"

            Dim conn As SqlClient.SqlConnection
            Dim dataadapter As SqlDataAdapter
            Dim cmd As SqlClient.SqlCommand

            conn = New SqlClient.SqlConnection(CONFIG.CONN_STRING_BOOK)
            conn.Open()

            cmd = New SqlClient.SqlCommand
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sSQL

            dataadapter = New SqlDataAdapter(cmd)
            dataadapter.Fill(dtResult)
            conn.Close()
            GetAllDescBloques = dtResult

        Catch ex As Exception
            MessageBox.Show("Error en la función GetAllDescBloques(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Public Shared Function getBookIdFromName(ByVal bookName As String) As Integer
        ' Same result as getInternalBookId, including -1 for unknown names.
        Return getInternalBookId(bookName)
    End Function

    ''' <summary>
    ''' Returns the first book whose description matches and whose status is not 'D'. It returns -1
    ''' when none matches or an error occurs, and a Nothing name is sent as an empty string.
    ''' GetBloquebyNombre instead trims the name and returns 0.
    ''' </summary>
    Public Shared Function getInternalBookId(ByVal bookName As String) As Integer
        Dim sSQL As String = "select * from dbCONF_BLOQ b where des_bloq=@bookName and estatus <> 'D';"
        Dim dt As New DataTable
        Try
            Dim conn As SqlClient.SqlConnection
            Dim cmd As SqlClient.SqlCommand
            Dim dataadapter As SqlDataAdapter
            conn = New SqlClient.SqlConnection(CONFIG.CONN_STRING_BOOK)
            conn.Open()
            cmd = New SqlClient.SqlCommand
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sSQL
            cmd.Parameters.AddWithValue("@bookName", If(bookName, ""))

            dataadapter = New SqlDataAdapter(cmd)
            dataadapter.Fill(dt)
            conn.Close()
            If dt.Rows.Count > 0 Then
                Dim dr As DataRow = dt.Rows(0)
                ' CVE_BLOQ is converted to Integer. A DBNull value would throw, land in the catch
                ' and return -1.
                Return dr.Item("CVE_BLOQ")
            Else
                Return -1
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función GetInternalBookId(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Returns the ID_DOC stored in dbMAESTRA for the book key, or -1 when there is no row or an
    ''' error occurs.
    ''' </summary>
    Public Shared Function getTemplateFromBook(ByVal bookCode As Integer) As Integer
        Dim sSQL As String = "select * from dbMAESTRA b where cve_bloq=" & CStr(bookCode) & ";"
        Dim dt As New DataTable
        Try
            Dim conn As SqlClient.SqlConnection
            Dim cmd As SqlClient.SqlCommand
            Dim dataadapter As SqlDataAdapter
            conn = New SqlClient.SqlConnection(CONFIG.CONN_STRING_BOOK)
            conn.Open()
            cmd = New SqlClient.SqlCommand
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sSQL

            dataadapter = New SqlDataAdapter(cmd)
            dataadapter.Fill(dt)
            conn.Close()
            If dt.Rows.Count > 0 Then
                Dim dr As DataRow = dt.Rows(0)
                Return dr.Item("ID_DOC")
            Else
                Return -1
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función GetTemplateFromBook(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Returns active books using the given template, ordered by the interno column; Nothing on
    ''' error.
    ''' </summary>
    Public Shared Function getBooksInfo_from_CveDoc(ByVal CVE_DOC As Integer) As DataTable
        Dim sSQL As String = "select * from dbconf_bloq where cve_doc=" & CStr(CVE_DOC) & " and estatus = 'A' order by interno;"
        Dim dt As New DataTable
        getBooksInfo_from_CveDoc = Nothing
        Try
            Dim conn As SqlClient.SqlConnection
            Dim cmd As SqlClient.SqlCommand
            Dim dataadapter As SqlDataAdapter
            conn = New SqlClient.SqlConnection(CONFIG.CONN_STRING_BOOK)
            conn.Open()
            cmd = New SqlClient.SqlCommand
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sSQL

            dataadapter = New SqlDataAdapter(cmd)
            dataadapter.Fill(dt)
            conn.Close()
            getBooksInfo_from_CveDoc = dt
        Catch ex As Exception
            MessageBox.Show("Error en la función GetTemplateFromBook(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Finds the book whose dbMAESTRA row names the given table as TAB_ENC or TAB_DET. It returns 0
    ''' when none is found or the key is null. After an error the catch leaves the Integer default
    ''' 0.
    ''' </summary>
    Public Shared Function getCveBloqfromTableName(ByVal TableName As String) As Integer
        Dim dtResult As New DataTable
        Dim tmpRow As DataRow
        Try
            Dim sSQL As String = "SELECT CVE_BLOQ FROM dbMAESTRA WHERE TAB_ENC = @tableName OR TAB_DET = @tableName"

            Dim conn As SqlClient.SqlConnection
            Dim dataadapter As SqlDataAdapter
            Dim cmd As SqlClient.SqlCommand

            conn = New SqlClient.SqlConnection(CONFIG.CONN_STRING_BOOK)
            conn.Open()

            cmd = New SqlClient.SqlCommand
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sSQL
            cmd.Parameters.AddWithValue("@tableName", TableName.Trim)

            dataadapter = New SqlDataAdapter(cmd)
            dataadapter.Fill(dtResult)
            conn.Close()
            If dtResult.Rows.Count > 0 Then
                tmpRow = dtResult.Rows(0)
                If Not IsDBNull(tmpRow.Item("CVE_BLOQ")) Then
                    Return tmpRow.Item("CVE_BLOQ")
                Else
                    Return 0
                End If
            Else
                Return 0
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función GetCve_BloqbyTableName(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

End Class


End Namespace
