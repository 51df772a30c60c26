' Persists one template field definition to the dbDoc_Num03 table and loads it back, holding each
' column in a private field exposed through a plain property. Constructors can start from
' defaults, read one row by id_num, or copy a DataRow already fetched; both reads end in
' GetData(Row). Insert and Update build SQL text with GetInsertScript and GetUpdateScript, append
' a trailing select, and run the batch through SqlHelper.ExecuteScalar. The update scripts also
' push most settings to same-named fields of documents whose dbconf_doc.plantillapadre points at
' the edited template. The shared FindBy methods turn each property that differs from a freshly
' built instance into an equality filter, and GetLetter maps a counter to a spreadsheet-style
' letter code.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL


Namespace eBOOK.DataLayer
''' <summary>
''' Each instance mirrors one dbDoc_Num03 row. The cve_doc, tipo_sec, nombre, default value, display
''' format, environment variable and function parameter values are members inherited from
''' CLS_BaseTemplateField, and every script here reads them through those inherited members.
''' </summary>
Public Class CLS_Doc_Num03

  Inherits CLS_BaseTemplateField

  ''' <summary>
  ''' Insert(), Update(), Delete() and GetData(Id) use this value. The shared finder methods ignore
  ''' it and take CONFIG.SystemConnectionString or an explicit argument instead.
  ''' </summary>
  Private m_ConnectionString As String
  ''' <summary>
  ''' This stays zero until a row is loaded or assigned. GetData(Id) leaves it at zero when no row
  ''' matches, and Update, Delete and the id-based update script then target id_num = 0.
  ''' </summary>
  Private m_id_num As Integer
  Private m_dato_num As String = ""
  Private m_c_num As Integer
  ''' <summary>
  ''' Char fields default to the character '0'. GetData(Row) only overwrites them when the column
  ''' holds non-blank text, so a blank column keeps this default.
  ''' </summary>
  Private m_o_num As Char = "0"
  Private m_coord_x As Short
  Private m_coord_y As Short
  Private m_idx_tab As Short
  ''' <summary>
  ''' The initial width of 112 is also the value FindBy treats as "not set", so a search can never
  ''' filter on width = 112.
  ''' </summary>
  Private m_width As Short = 112
  Private m_nom_col As String = ""
  Private m_valida As String = ""
  Private m_cmp_padre As String = ""
  Private m_cmp_filtro As String = ""
  Private m_plantilla As Integer
  Private m_cmp_binding As String = ""
  ''' <summary>
  ''' The Si/No-style text flags (llave, oculto, sololectura, funcionautomatica) start as "No" and
  ''' are written as quoted text. UseColor and Totalizable, by contrast, go to the database as 1 or
  ''' 0.
  ''' </summary>
  Private m_llave As String = "No"
  Private m_tab_bng As Integer
  Private m_oculto As String = "No"
  ''' <summary>
  ''' Defaults to True. The insert script stores it as 'Si' or 'No', and GetData(Row) reads it back
  ''' by comparing the upper-cased text with "SI". The Checka overload of GetUpdateScript filters on
  ''' the stored text 'Si' but never sets the column itself.
  ''' </summary>
  Private m_ActualizaChecka As Boolean = True
  Private m_formula As String = ""
  Private m_letra As String = ""
  Private m_ordencalculo As Integer
  Private m_sololectura As String = "No"
  Private m_cmpbase As Char = "0"
  Private m_rel_def As Char = "0"
  Private m_documentacion As String = ""
  Private m_validacionesp As String = ""
  Private m_funcionesp As String = ""
  Private m_funcionautomatica As String = "No"
  Private m_linkvista As Integer

    ''' <summary>
    ''' Zero by default, which is also the FindBy baseline, so page_index = 0 cannot be used as a
    ''' search filter.
    ''' </summary>
    Private m_page_index As Integer
  ''' <summary>
  ''' Written as 1 or 0 by every script and read back with CBool; a DBNull column leaves it False.
  ''' </summary>
  Private m_totalizable As Boolean = False

  ''' <summary>
  ''' LinkBook and UseColor are copied to derived documents by every update script, unlike
  ''' Totalizable and Page_Index, which only change the edited row.
  ''' </summary>
  Private m_LinkBook As Integer
  Private m_UseColor As Boolean

  ''' <summary>
  ''' Builds an instance that holds only defaults. FindBy and SimpleHelp_FindBy create one of these
  ''' as the baseline that marks a property as unset, so the values assigned here and in the field
  ''' initializers decide which filters a search emits. No database call happens here.
  ''' </summary>
  Sub New()
    ConnectionString = CONFIG.SystemConnectionString
        ' DefValue starts as an empty string rather than Nothing, so FindBy can call Trim on the
        ' baseline's DefValue without a null check.
        m_DefValue = ""
  End Sub

  ''' <summary>
  ''' Loads the row with the given id_num. When no row exists the object silently keeps its
  ''' defaults, so a caller must check Id_Num to know whether the lookup found anything.
  ''' </summary>
  Sub New(ByVal Id_Num03 As Integer)
    ' ConnectionString has to be set before GetData runs, because GetData(Id) queries through it.
    ConnectionString = CONFIG.SystemConnectionString
    m_DefValue = ""
    GetData(Id_Num03)
  End Sub

  ''' <summary>
  ''' Copies a row that was already fetched. The row must carry every column GetData(Row) reads by
  ''' name, which is why SimpleHelp_FindBy, with its narrow select, cannot use this constructor.
  ''' </summary>
  Sub New(ByVal Row As System.Data.DataRow)
    ConnectionString = CONFIG.SystemConnectionString
    m_DefValue = ""
    ' A Nothing row makes GetData(Row) throw, so this constructor fails rather than returning a
    ' default object.
    GetData(Row)
  End Sub

  Public Property ConnectionString() As String
    Get
      Return m_ConnectionString
    End Get
    Set(ByVal value As String)
      m_ConnectionString = value
    End Set
  End Property

  ''' <summary>
  ''' Id_Num is the key that every id-based statement uses. FindBy adds it as a filter only when it
  ''' is not zero.
  ''' </summary>
  Public Property Id_Num() As Integer
    Get
      Return m_id_num
    End Get
    Set(ByVal Value As Integer)
      m_id_num = Value
    End Set
  End Property

  Public Property Dato_Num() As String
    Get
      Return m_dato_num
    End Get
    Set(ByVal Value As String)
      m_dato_num = Value
    End Set
  End Property

  Public Property C_Num() As Integer
    Get
      Return m_c_num
    End Get
    Set(ByVal Value As Integer)
      m_c_num = Value
    End Set
  End Property

  Public Property O_Num() As Char
    Get
      Return m_o_num
    End Get
    Set(ByVal Value As Char)
      m_o_num = Value
    End Set
  End Property

  Public Property Coord_X() As Short
    Get
      Return m_coord_x
    End Get
    Set(ByVal Value As Short)
      m_coord_x = Value
    End Set
  End Property

  Public Property Coord_Y() As Short
    Get
      Return m_coord_y
    End Get
    Set(ByVal Value As Short)
      m_coord_y = Value
    End Set
  End Property

  Public Property Idx_Tab() As Short
    Get
      Return m_idx_tab
    End Get
    Set(ByVal Value As Short)
      m_idx_tab = Value
    End Set
  End Property

  Public Property Width() As Short
    Get
      Return m_width
    End Get
    Set(ByVal Value As Short)
      m_width = Value
    End Set
  End Property

  Public Property Nom_Col() As String
    Get
      Return m_nom_col
    End Get
    Set(ByVal Value As String)
      m_nom_col = Value
    End Set
  End Property

  Public Property Valida() As String
    Get
      Return m_valida
    End Get
    Set(ByVal Value As String)
      m_valida = Value
    End Set
  End Property

  Public Property Cmp_Padre() As String
    Get
      Return m_cmp_padre
    End Get
    Set(ByVal Value As String)
      m_cmp_padre = Value
    End Set
  End Property

  Public Property Cmp_Filtro() As String
    Get
      Return m_cmp_filtro
    End Get
    Set(ByVal Value As String)
      m_cmp_filtro = Value
    End Set
  End Property

  Public Property Plantilla() As Integer
    Get
      Return m_plantilla
    End Get
    Set(ByVal Value As Integer)
      m_plantilla = Value
    End Set
  End Property

  Public Property Cmp_Binding() As String
    Get
      Return m_cmp_binding
    End Get
    Set(ByVal Value As String)
      m_cmp_binding = Value
    End Set
  End Property

  Public Property Llave() As String
    Get
      Return m_llave
    End Get
    Set(ByVal Value As String)
      m_llave = Value
    End Set
  End Property

  Public Property Tab_Bng() As Integer
    Get
      Return m_tab_bng
    End Get
    Set(ByVal Value As Integer)
      m_tab_bng = Value
    End Set
  End Property

  Public Property Oculto() As String
    Get
      Return m_oculto
    End Get
    Set(ByVal Value As String)
      m_oculto = Value
    End Set
  End Property

  Public Property ActualizaChecka() As Boolean
    Get
      Return m_ActualizaChecka
    End Get
    Set(ByVal Value As Boolean)
      m_ActualizaChecka = Value
    End Set
  End Property

  Public Property Formula() As String
    Get
      Return m_formula
    End Get
    Set(ByVal Value As String)
      m_formula = Value
    End Set
  End Property

  Public Property Letra() As String
    Get
      Return m_letra
    End Get
    Set(ByVal Value As String)
      m_letra = Value
    End Set
  End Property

  Public Property OrdenCalculo() As Integer
    Get
      Return m_ordencalculo
    End Get
    Set(ByVal Value As Integer)
      m_ordencalculo = Value
    End Set
  End Property

  Public Property SoloLectura() As String
    Get
      Return m_sololectura
    End Get
    Set(ByVal Value As String)
      m_sololectura = Value
    End Set
  End Property

  Public Property CmpBase() As Char
    Get
      Return m_cmpbase
    End Get
    Set(ByVal Value As Char)
      m_cmpbase = Value
    End Set
  End Property

  Public Property Rel_Def() As Char
    Get
      Return m_rel_def
    End Get
    Set(ByVal Value As Char)
      m_rel_def = Value
    End Set
  End Property

  Public Property Documentacion() As String
    Get
      Return m_documentacion
    End Get
    Set(ByVal Value As String)
      m_documentacion = Value
    End Set
  End Property

  Public Property ValidacionEsp() As String
    Get
      Return m_validacionesp
    End Get
    Set(ByVal Value As String)
      m_validacionesp = Value
    End Set
  End Property

  Public Property FuncionEsp() As String
    Get
      Return m_funcionesp
    End Get
    Set(ByVal Value As String)
      m_funcionesp = Value
    End Set
  End Property

  Public Property FuncionAutomatica() As String
    Get
      Return m_funcionautomatica
    End Get
    Set(ByVal Value As String)
      m_funcionautomatica = Value
    End Set
  End Property



  Public Property LinkBook() As Integer
    Get
      Return Me.m_LinkBook
    End Get
    Set(ByVal Value As Integer)
      m_LinkBook = Value
    End Set
  End Property

  ''' <summary>
  ''' Persisted as 1 or 0 through If(...) in the scripts and read back with CBool, so any non-zero
  ''' stored number loads as True.
  ''' </summary>
  Public Property UseColor() As Boolean
    Get
      Return Me.m_UseColor
    End Get
    Set(ByVal Value As Boolean)
      m_UseColor = Value
    End Set
  End Property

  Public Property LinkVista() As Integer
    Get
      Return m_linkvista
    End Get
    Set(ByVal Value As Integer)
      m_linkvista = Value
    End Set
  End Property

    Public Property Page_Index() As Integer
        Get
            Return m_page_index
        End Get
        Set(ByVal value As Integer)
            m_page_index = value
        End Set
    End Property

  Public Property Totalizable() As Boolean
    Get
      Return Me.m_totalizable
    End Get
    Set(ByVal Value As Boolean)
      m_totalizable = Value
    End Set
  End Property

  ''' <summary>
  ''' Builds one INSERT statement ending in a semicolon, so callers can append more statements, as
  ''' Insert does with its identity query. Numeric fields are concatenated unquoted. Text and Char
  ''' fields go through sqlEscape and single quotes. UseColor and Totalizable become 1 or 0, and
  ''' ActualizaChecka becomes 'Si' or 'No'. id_num is not listed, so the database assigns it.
  ''' </summary>
  Protected Friend Overridable Function GetInsertScript() As String
    Try
      ' The column list and the values list must stay in the same order, so adding a column means
      ' editing both. For example, with Cve_Doc 15, C_Num 2, Coord_X 40 and Coord_Y 80, the values
      ' begin (15, '…', 2, '…', 40, 80, with dato_num and o_num in the quoted slots.
      Return ("insert into dbDoc_Num03 " & _
                "(cve_doc, dato_num, c_num, o_num, coord_x, coord_y, tipo_sec, idx_tab, width, " & _
                "    nom_col, valida, cmp_padre, cmp_filtro, plantilla, cmp_binding, llave, tab_bng, oculto, " & _
                "    formula, letra, ordencalculo, sololectura, cmpbase, rel_def, nombre, documentacion, validacionesp, funcionesp, funcionautomatica, linkbook, usecolor, linkvista, defvalue, page_index, totalizable" & _
        ", EnvironmentVariable" & _
        ", [DisplayFormat]" & _
        ", ActualizaChecka, [FunctionInParameters], [FunctionOutParameters]" & _
        ") " & _
                "    values " & _
                "        (" & Me.m_Cve_Doc & ", '" & sqlEscape(m_dato_num) & "', " & m_c_num & _
                "           , '" & sqlEscape(m_o_num) & "', " & m_coord_x & ", " & m_coord_y & _
                "           , '" & sqlEscape(Me.m_Tipo_Sec) & "', " & m_idx_tab & ", " & m_width & _
        "           , '" & sqlEscape(m_nom_col) & "', '" & sqlEscape(m_valida) & "', '" & sqlEscape(m_cmp_padre) & "', '" & sqlEscape(m_cmp_filtro) & "', " & m_plantilla & _
                        "           , '" & sqlEscape(m_cmp_binding) & "', '" & sqlEscape(m_llave) & "', " & m_tab_bng & ", '" & sqlEscape(m_oculto) & "'" & _
                    "           , '" & sqlEscape(m_formula) & "', '" & sqlEscape(m_letra) & "', " & m_ordencalculo & _
                    "           , '" & sqlEscape(m_sololectura) & "', '" & sqlEscape(m_cmpbase) & "', '" & sqlEscape(m_rel_def) & _
                    "'           , '" & sqlEscape(Me.m_Nombre) & "'" & _
                    "           , '" & sqlEscape(m_documentacion) & "', '" & sqlEscape(m_validacionesp) & "', '" & sqlEscape(m_funcionesp) & "', '" & sqlEscape(m_funcionautomatica) & "', " & Me.m_LinkBook & ", " & If(Me.m_UseColor, 1, 0) & ", " & Me.m_linkvista & ", '" & sqlEscape(m_DefValue) & "', " & m_page_index & ", " & IIf(m_totalizable, 1, 0) & _
            ", " & EnvironmentVariable & _
            ", '" & sqlEscape(m_DisplayFormat) & "'" & _
            ", '" & IIf(m_ActualizaChecka, "Si", "No") & "'" & _
            ", '" & sqlEscape(FunctionInParameters) & "'" & _
            ", '" & sqlEscape(FunctionOutParameters) & "'" & _
        "); ")

    Catch ex As Exception
      ' Every method repeats this pattern: the message is prefixed with the class and method name,
      ' echoed to the console, and rethrown as a plain Exception. Callers therefore receive only
      ' the message text, not the original exception type.
      Dim msg As String = String.Format("CLS_DOC_NUM03.GetInsertScript: {0}", ex.Message)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
  End Function

  ''' <summary>
  ''' Inserts through the instance's ConnectionString and returns the new id_num.
  ''' </summary>
  Public Function Insert() As Integer
    Return Insert(Me.ConnectionString)
  End Function

  ''' <summary>
  ''' Id_Num on this instance is not updated by the insert. Callers must assign the returned value
  ''' themselves before calling Update or Delete, or those calls will target id_num 0.
  ''' </summary>
  Public Function Insert(ByVal ConnString As String) As Integer
    Try
      Dim Sqlstr As String
      ' The script already ends with "; ", so the select runs as a separate statement in the same
      ' batch and connection. That way @@identity reports the identity the insert just generated,
      ' which CInt converts for the return value.
      Sqlstr = String.Format("{0}{1}", Me.GetInsertScript(), " select @@identity as Id;")
      Return CInt(SqlHelper.ExecuteScalar(Sqlstr, ConnString))
    Catch ex As Exception
      Dim msg As String = String.Format("CLS_DOC_NUM03.Insert: {0}", ex.Message)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
  End Function

  ''' <summary>
  ''' Produces two statements. The first rewrites every column of this row, located by id_num. The
  ''' second copies a subset of settings (dato_num, c_num, validation, parent, filter, binding, key,
  ''' tab_bng, formula, calculation order, rel_def, documentation, special functions, linkbook,
  ''' usecolor, linkvista and function parameters) to rows with the same nombre and tipo_sec. It
  ''' targets only documents whose dbconf_doc.plantillapadre equals this row's cve_doc. Layout
  ''' columns such as coordinates, width, idx_tab, letra, oculto and defvalue are not copied.
  ''' </summary>
  Public Function GetUpdateScript() As String
    Try
            ' The statements must stay in this order: the nested select reads cve_doc from this
            ' row after the first statement has set it to m_Cve_Doc. For example, if row 300
            ' belongs to template 15 and documents 21 and 22 have plantillapadre 15, their
            ' matching fields receive the settings. A document derived from 21 is not reached,
            ' because only one plantillapadre level is followed.
            Return (
                "update dbDoc_Num03 " & _
                "    set cve_doc = " & Me.m_Cve_Doc & _
                "        , dato_num = '" & sqlEscape(m_dato_num) & "' " & _
                "        , c_num = " & m_c_num & _
                "        , o_num = '" & sqlEscape(m_o_num) & "' " & _
                "        , coord_x = " & m_coord_x & _
                "        , coord_y = " & m_coord_y & _
                "        , tipo_sec = '" & sqlEscape(m_Tipo_Sec) & "' " & _
                "        , idx_tab = " & m_idx_tab & _
                "        , width = " & m_width & _
                "        , nom_col = '" & sqlEscape(m_nom_col) & "' " & _
                "        , valida = '" & sqlEscape(m_valida) & "' " & _
                "        , cmp_padre = '" & sqlEscape(m_cmp_padre) & "' " & _
                "        , cmp_filtro = '" & sqlEscape(m_cmp_filtro) & "' " & _
                "        , plantilla = " & m_plantilla & _
                "        , cmp_binding = '" & sqlEscape(m_cmp_binding) & "' " & _
                "        , llave = '" & sqlEscape(m_llave) & "' " & _
                "        , tab_bng = " & m_tab_bng & _
                "        , oculto = '" & sqlEscape(m_oculto) & "' " & _
                "        , formula = '" & sqlEscape(m_formula) & "' " & _
                "        , letra = '" & sqlEscape(m_letra) & "' " & _
                "        , ordencalculo = " & m_ordencalculo & _
                "        , sololectura = '" & sqlEscape(m_sololectura) & "' " & _
                "        , cmpbase = '" & sqlEscape(m_cmpbase) & "' " & _
                "        , rel_def = '" & sqlEscape(m_rel_def) & "' " & _
                "        , nombre = '" & sqlEscape(Me.m_Nombre) & "' " & _
                "        , documentacion = '" & sqlEscape(m_documentacion) & "' " & _
                "        , validacionesp = '" & sqlEscape(m_validacionesp) & "' " & _
                "        , funcionesp = '" & sqlEscape(m_funcionesp) & "' " & _
                "        , funcionautomatica = '" & sqlEscape(m_funcionautomatica) & "' " & _
                "        , linkbook = " & Me.m_LinkBook & _
                "        , usecolor = " & IIf(Me.m_UseColor, 1, 0) & _
                "        , linkvista = " & m_linkvista & _
                "        , defvalue = '" & sqlEscape(m_DefValue) & "' " & _
    "        , page_index = " & m_page_index & _
    "        , totalizable = " & IIf(m_totalizable, 1, 0) & _
            ", EnvironmentVariable = " & m_EnvironmentVariable & _
            ", [DisplayFormat] = '" & sqlEscape(m_DisplayFormat) & "'" & _
            ", [FunctionInParameters] = '" & sqlEscape(FunctionInParameters) & "'" & _
            ", [FunctionOutParameters] = '" & sqlEscape(FunctionOutParameters) & "'" & _
            " where id_num = " & m_id_num & "; " & vbCrLf & _
                "update dbDOC_NUM03 " & _
                "    SET DATO_NUM = '" & sqlEscape(m_dato_num) & "', C_NUM = " & m_c_num & _
                "    , VALIDA = '" & sqlEscape(m_valida) & "', CMP_PADRE = '" & sqlEscape(m_cmp_padre) & "', CMP_FILTRO = '" & sqlEscape(m_cmp_filtro) & "', CMP_BINDING = '" & sqlEscape(m_cmp_binding) & "', LLAVE = '" & sqlEscape(m_llave) & "', TAB_BNG = " & m_tab_bng & _
                "     , FORMULA = '" & sqlEscape(m_formula) & "', ORDENCALCULO = " & m_ordencalculo & _
                "     , REL_DEF = '" & sqlEscape(m_rel_def) & "'" & _
                "     , DOCUMENTACION = '" & sqlEscape(m_documentacion) & "', VALIDACIONESP = '" & sqlEscape(m_validacionesp) & "' " & _
                "     , FUNCIONESP = '" & sqlEscape(m_funcionesp) & "' " & _
                "     , FUNCIONAUTOMATICA = '" & sqlEscape(m_funcionautomatica) & "' " & _
                "     , LINKBOOK = " & Me.m_LinkBook & _
                "     , USECOLOR = " & If(Me.m_UseColor, 1, 0) & _
                "     , LINKVISTA = " & m_linkvista & _
            ", [FunctionInParameters] = '" & sqlEscape(FunctionInParameters) & "'" & _
            ", [FunctionOutParameters] = '" & sqlEscape(FunctionOutParameters) & "'" & _
                " where nombre = '" & sqlEscape(m_Nombre) & "' and tipo_sec = '" & sqlEscape(m_Tipo_Sec) & _
                     "' and cve_doc in " & _
                     "(select cve_doc from dbconf_doc where plantillapadre = (select cve_doc from dbDOC_NUM03 " & _
                     "WHERE ID_NUM = " & m_id_num & ")) ; " & _
                vbCrLf)

    Catch ex As Exception
      Dim msg As String = String.Format("CLS_DOC_NUM03.GetUpdateScript: {0}", ex.Message)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
  End Function

  ''' <summary>
  ''' Same two statements, but the edited row is found by the TemplateId, SectionType and FieldName
  ''' triple instead of id_num. This serves callers that know a field only by its template and name.
  ''' Unlike the id-based version, the propagating statement here also copies DISPLAYFORMAT to the
  ''' derived rows.
  ''' </summary>
  Public Function GetUpdateScript(ByVal TemplateId As Integer, ByVal SectionType As String, ByVal FieldName As String) As String
    Try
      ' Null or empty SectionType or FieldName throws before any SQL is built. The throw lands in
      ' this method's own Catch, so the caller sees the message prefixed with
      ' "CLS_DOC_NUM03.GetUpdateScript: ".
      If Not String.IsNullOrEmpty(SectionType) AndAlso Not String.IsNullOrEmpty(FieldName) Then
                ' The propagation runs after the first update, and its inner lookup uses the
                ' TemplateId, SectionType and FieldName keys. It finds the template row only when
                ' the first statement kept cve_doc, tipo_sec and nombre unchanged; otherwise
                ' plantillapadre is compared with an empty result and no derived row changes.
                ' Derived rows are matched by m_Nombre and m_Tipo_Sec, not by FieldName.
                Return (
                    "update dbDoc_Num03 " & _
                    "    set cve_doc = " & Me.m_Cve_Doc & _
                    "        , dato_num = '" & sqlEscape(m_dato_num) & "' " & _
                    "        , c_num = " & m_c_num & _
                    "        , o_num = '" & sqlEscape(m_o_num) & "' " & _
                    "        , coord_x = " & m_coord_x & _
                    "        , coord_y = " & m_coord_y & _
                    "        , tipo_sec = '" & sqlEscape(m_Tipo_Sec) & "' " & _
                    "        , idx_tab = " & m_idx_tab & _
                    "        , width = " & m_width & _
                    "        , nom_col = '" & sqlEscape(m_nom_col) & "' " & _
                    "        , valida = '" & sqlEscape(m_valida) & "' " & _
                    "        , cmp_padre = '" & sqlEscape(m_cmp_padre) & "' " & _
                    "        , cmp_filtro = '" & sqlEscape(m_cmp_filtro) & "' " & _
                    "        , plantilla = " & m_plantilla & _
                    "        , cmp_binding = '" & sqlEscape(m_cmp_binding) & "' " & _
                    "        , llave = '" & sqlEscape(m_llave) & "' " & _
                    "        , tab_bng = " & m_tab_bng & _
                    "        , oculto = '" & sqlEscape(m_oculto) & "' " & _
                    "        , formula = '" & sqlEscape(m_formula) & "' " & _
                    "        , letra = '" & sqlEscape(m_letra) & "' " & _
                    "        , ordencalculo = " & m_ordencalculo & _
                    "        , sololectura = '" & sqlEscape(m_sololectura) & "' " & _
                    "        , cmpbase = '" & sqlEscape(m_cmpbase) & "' " & _
                    "        , rel_def = '" & sqlEscape(m_rel_def) & "' " & _
                    "        , nombre = '" & sqlEscape(Me.m_Nombre) & "' " & _
                    "        , documentacion = '" & sqlEscape(m_documentacion) & "' " & _
                    "        , validacionesp = '" & sqlEscape(m_validacionesp) & "' " & _
                    "        , funcionesp = '" & sqlEscape(m_funcionesp) & "' " & _
                    "        , funcionautomatica = '" & sqlEscape(m_funcionautomatica) & "' " & _
                    "        , linkbook = " & Me.m_LinkBook & _
                    "        , usecolor = " & IIf(Me.m_UseColor, 1, 0) & _
                    "        , linkvista = " & m_linkvista & _
                    "        , defvalue = '" & sqlEscape(m_DefValue) & "' " & _
        "        , page_index = " & m_page_index & _
        "        , totalizable = " & IIf(m_totalizable, 1, 0) & _
                ", EnvironmentVariable = " & m_EnvironmentVariable & _
                ", [DisplayFormat] = '" & sqlEscape(m_DisplayFormat) & "'" & _
                            ", [FunctionInParameters] = '" & sqlEscape(FunctionInParameters) & "'" & _
                            ", [FunctionOutParameters] = '" & sqlEscape(FunctionOutParameters) & "'" & _
                    " where cve_doc = " & TemplateId & " and tipo_sec = '" & sqlEscape(SectionType) & _
                          "' and nombre = '" & sqlEscape(FieldName) & "'; " & vbCrLf &
                    "update dbDOC_NUM03 " & _
                    "    SET DATO_NUM = '" & sqlEscape(m_dato_num) & "', C_NUM = " & m_c_num & _
                    "    , VALIDA = '" & sqlEscape(m_valida) & "', CMP_PADRE = '" & sqlEscape(m_cmp_padre) & "', CMP_FILTRO = '" & sqlEscape(m_cmp_filtro) & "', CMP_BINDING = '" & sqlEscape(m_cmp_binding) & "', LLAVE = '" & sqlEscape(m_llave) & "', TAB_BNG = " & m_tab_bng & _
                    "     , FORMULA = '" & sqlEscape(m_formula) & "', ORDENCALCULO = " & m_ordencalculo & _
                    "     , REL_DEF = '" & sqlEscape(m_rel_def) & "'" & _
                    "     , DOCUMENTACION = '" & sqlEscape(m_documentacion) & "', VALIDACIONESP = '" & sqlEscape(m_validacionesp) & "' " & _
                    "     , FUNCIONESP = '" & sqlEscape(m_funcionesp) & "' " & _
                    "     , FUNCIONAUTOMATICA = '" & sqlEscape(m_funcionautomatica) & "' " & _
                    "     , LINKBOOK = " & Me.m_LinkBook & _
                    "     , USECOLOR = " & If(Me.m_UseColor, 1, 0) & _
                    "     , LINKVISTA = " & m_linkvista & _
                    "     , DISPLAYFORMAT= '" & sqlEscape(m_DisplayFormat) & "' " & _
                            ", [FunctionInParameters] = '" & sqlEscape(FunctionInParameters) & "'" & _
                            ", [FunctionOutParameters] = '" & sqlEscape(FunctionOutParameters) & "'" & _
                    " where nombre = '" & sqlEscape(m_Nombre) & "' and tipo_sec = '" & sqlEscape(m_Tipo_Sec) & _
                         "' and cve_doc in " & _
                         "(select cve_doc from dbconf_doc where plantillapadre = (select cve_doc from dbDOC_NUM03 " & _
                         "WHERE cve_doc = " & TemplateId & " and tipo_sec = '" & sqlEscape(SectionType) & "' and nombre = '" & sqlEscape(FieldName) & "')) ; " & _
                    vbCrLf)
      Else
                Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
            End If
    Catch ex As Exception
      Dim msg As String = String.Format("CLS_DOC_NUM03.GetUpdateScript: {0}", ex.Message)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
  End Function

  ''' <summary>
  ''' Variant of the triple-keyed update that adds AND ActualizaChecka='Si' to both the target-row
  ''' filter and the inner template lookup. When the template row's stored flag is anything else,
  ''' including 'No' or blank, the first statement matches nothing and the lookup yields no cve_doc.
  ''' The derived documents are then left untouched as well.
  ''' </summary>
  Public Function GetUpdateScript(ByVal TemplateId As Integer, ByVal SectionType As String, ByVal FieldName As String, ByVal byCheckaModule As Boolean) As String
    Try
      ' The same guard as the three-argument overload applies: a missing section type or field
      ' name raises an exception instead of producing an unfiltered update.
      If Not String.IsNullOrEmpty(SectionType) AndAlso Not String.IsNullOrEmpty(FieldName) Then
                ' Both WHERE clauses compare ActualizaChecka against the literal text 'Si' exactly
                ' as stored, the same text GetInsertScript writes for a True flag.
                Return (
                    "update dbDoc_Num03 " & _
                    "    set cve_doc = " & Me.m_Cve_Doc & _
                    "        , dato_num = '" & sqlEscape(m_dato_num) & "' " & _
                    "        , c_num = " & m_c_num & _
                    "        , o_num = '" & sqlEscape(m_o_num) & "' " & _
                    "        , coord_x = " & m_coord_x & _
                    "        , coord_y = " & m_coord_y & _
                    "        , tipo_sec = '" & sqlEscape(m_Tipo_Sec) & "' " & _
                    "        , idx_tab = " & m_idx_tab & _
                    "        , width = " & m_width & _
                    "        , nom_col = '" & sqlEscape(m_nom_col) & "' " & _
                    "        , valida = '" & sqlEscape(m_valida) & "' " & _
                    "        , cmp_padre = '" & sqlEscape(m_cmp_padre) & "' " & _
                    "        , cmp_filtro = '" & sqlEscape(m_cmp_filtro) & "' " & _
                    "        , plantilla = " & m_plantilla & _
                    "        , cmp_binding = '" & sqlEscape(m_cmp_binding) & "' " & _
                    "        , llave = '" & sqlEscape(m_llave) & "' " & _
                    "        , tab_bng = " & m_tab_bng & _
                    "        , oculto = '" & sqlEscape(m_oculto) & "' " & _
                    "        , formula = '" & sqlEscape(m_formula) & "' " & _
                    "        , letra = '" & sqlEscape(m_letra) & "' " & _
                    "        , ordencalculo = " & m_ordencalculo & _
                    "        , sololectura = '" & sqlEscape(m_sololectura) & "' " & _
                    "        , cmpbase = '" & sqlEscape(m_cmpbase) & "' " & _
                    "        , rel_def = '" & sqlEscape(m_rel_def) & "' " & _
                    "        , nombre = '" & sqlEscape(Me.m_Nombre) & "' " & _
                    "        , documentacion = '" & sqlEscape(m_documentacion) & "' " & _
                    "        , validacionesp = '" & sqlEscape(m_validacionesp) & "' " & _
                    "        , funcionesp = '" & sqlEscape(m_funcionesp) & "' " & _
                    "        , funcionautomatica = '" & sqlEscape(m_funcionautomatica) & "' " & _
                    "        , linkbook = " & Me.m_LinkBook & _
                    "        , usecolor = " & IIf(Me.m_UseColor, 1, 0) & _
                    "        , linkvista = " & m_linkvista & _
                    "        , defvalue = '" & sqlEscape(m_DefValue) & "' " & _
        "        , page_index = " & m_page_index & _
        "        , totalizable = " & IIf(m_totalizable, 1, 0) & _
                    ", EnvironmentVariable = " & m_EnvironmentVariable & _
                    ", [DisplayFormat] = '" & sqlEscape(m_DisplayFormat) & "'" & _
                            ", [FunctionInParameters] = '" & sqlEscape(FunctionInParameters) & "'" & _
                            ", [FunctionOutParameters] = '" & sqlEscape(FunctionOutParameters) & "'" & _
                    " where cve_doc = " & TemplateId & " and tipo_sec = '" & sqlEscape(SectionType) & _
                          "' and nombre = '" & sqlEscape(FieldName) & "'" & " AND ActualizaChecka='Si' " & "; " & vbCrLf &
                "update dbDOC_NUM03 " & _
                "    SET DATO_NUM = '" & sqlEscape(m_dato_num) & "', C_NUM = " & m_c_num & _
                "    , VALIDA = '" & sqlEscape(m_valida) & "', CMP_PADRE = '" & sqlEscape(m_cmp_padre) & "', CMP_FILTRO = '" & sqlEscape(m_cmp_filtro) & "', CMP_BINDING = '" & sqlEscape(m_cmp_binding) & "', LLAVE = '" & sqlEscape(m_llave) & "', TAB_BNG = " & m_tab_bng & _
                "     , FORMULA = '" & sqlEscape(m_formula) & "', ORDENCALCULO = " & m_ordencalculo & _
                "     , REL_DEF = '" & sqlEscape(m_rel_def) & "'" & _
                "     , DOCUMENTACION = '" & sqlEscape(m_documentacion) & "', VALIDACIONESP = '" & sqlEscape(m_validacionesp) & "' " & _
                "     , FUNCIONESP = '" & sqlEscape(m_funcionesp) & "' " & _
                "     , FUNCIONAUTOMATICA = '" & sqlEscape(m_funcionautomatica) & "' " & _
                "     , LINKBOOK = " & Me.m_LinkBook & _
                "     , USECOLOR = " & If(Me.m_UseColor, 1, 0) & _
                "     , LINKVISTA = " & m_linkvista & _
                "     , DISPLAYFORMAT= '" & sqlEscape(m_DisplayFormat) & "' " & _
                            ", [FunctionInParameters] = '" & sqlEscape(FunctionInParameters) & "'" & _
                            ", [FunctionOutParameters] = '" & sqlEscape(FunctionOutParameters) & "'" & _
                " where nombre = '" & sqlEscape(m_Nombre) & "' and tipo_sec = '" & sqlEscape(m_Tipo_Sec) & _
                     "' and cve_doc in " & _
                     "(select cve_doc from dbconf_doc where plantillapadre = (select cve_doc from dbDOC_NUM03 " & _
                     "WHERE cve_doc = " & TemplateId & " and tipo_sec = '" & sqlEscape(SectionType) & "' and nombre = '" & sqlEscape(FieldName) & "'" & " AND ActualizaChecka='Si' " & ")) ; " & _
                vbCrLf)
      Else
                Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
            End If
    Catch ex As Exception
      Dim msg As String = String.Format("CLS_DOC_NUM03.GetUpdateScript: {0}", ex.Message)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
  End Function

  ''' <summary>
  ''' Runs the id-based GetUpdateScript against the instance's ConnectionString.
  ''' </summary>
  Public Function Update() As Integer
    Return Update(Me.ConnectionString)
  End Function

  ''' <summary>
  ''' Only the parameterless GetUpdateScript is used here, so this path always updates by id_num;
  ''' the triple-keyed scripts must be executed by their callers. The result is 1 when a row with
  ''' this id_num exists after the batch, and 0 when none does.
  ''' </summary>
  Public Function Update(ByVal ConnString As String) As Integer
    Try
      Dim Sqlstr As String
      ' The row itself is counted: @@rowcount would only report the push to derived templates.
      Sqlstr = Me.GetUpdateScript & "select count(*) as Modificados from dbDoc_Num03 where id_num = " & m_id_num & ";"
      Return CInt(SqlHelper.ExecuteScalar(Sqlstr, ConnString))
    Catch ex As Exception
      Dim msg As String = String.Format("CLS_DOC_NUM03.Update: {0}", ex.Message)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
  End Function

  Public Function Delete() As Integer
    Try
      Dim Sqlstr As String = String.Format("delete dbDoc_num03 where id_num = {0}; select @@rowcount as borrados;", m_id_num)
      Return CInt(SqlHelper.ExecuteScalar(Sqlstr, ConnectionString))
    Catch ex As Exception
      Dim msg As String = String.Format("CLS_DOC_NUM03.Delete: {0}", ex.Message)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
  End Function

  ''' <summary>
  ''' Looks up a single row by id_num and hands the first row, if any, to GetData(Row). When the
  ''' query returns no rows the instance stays as constructed and no error is raised.
  ''' </summary>
  Private Sub GetData(ByVal Id_Num03 As Integer)
    Try
      Dim Datos As DataTable
      Dim Sqlstr As String

      ' Id_Num03 is an Integer, so plain concatenation yields a numeric literal such as id_num =
      ' 300.
      Sqlstr = "select * from dbDoc_Num03 where id_num = " & Id_Num03

      Datos = SqlHelper.ExecuteDatatable(Sqlstr, ConnectionString)
      ' A Nothing table is handled the same way as an empty one.
      If Not Datos Is Nothing AndAlso Datos.Rows.Count > 0 Then
        GetData(Datos.Rows(0))
      Else
        '*** SI NO HAY ELEMENTOS NO HACEMOS NADA
      End If

    Catch ex As Exception
      Dim msg As String = String.Format("CLS_DOC_NUM03.GetData: {0}", ex.Message)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
  End Sub

  ''' <summary>
  ''' Copies a row into the fields using three patterns. Numeric columns are converted only when not
  ''' DBNull, so a null keeps the field's default. Plain text columns use ToString.Trim, which turns
  ''' DBNull into an empty string. Flag and Char columns are assigned only when their trimmed text
  ''' is non-blank, so a blank llave stays "No". Columns are looked up by name, so the row must come
  ''' from a select that returns all of them.
  ''' </summary>
  Private Sub GetData(ByVal Row As DataRow)
    Try
      If Not Row Is Nothing Then
        If Not IsDBNull(Row("id_num")) Then : Me.m_id_num = CInt(Row("id_num")) : End If
        If Not IsDBNull(Row("cve_doc")) Then : Me.m_Cve_Doc = CInt(Row("cve_doc")) : End If
        Me.m_dato_num = Row("dato_num").ToString.Trim
        If Not IsDBNull(Row("c_num")) Then : Me.m_c_num = CInt(Row("c_num")) : End If
        ' CChar keeps only the first character, so stored text "AB" loads as 'A'. The cmpbase and
        ' rel_def columns follow the same rule.
        If Row("o_num").ToString.Trim <> "" Then : Me.m_o_num = CChar(Row("o_num").ToString.Trim) : End If
        If Not IsDBNull(Row("coord_x")) Then : Me.m_coord_x = CShort(Row("coord_x")) : End If
        If Not IsDBNull(Row("coord_y")) Then : Me.m_coord_y = CShort(Row("coord_y")) : End If
        ' Stored into the inherited m_Tipo_Sec, which the update scripts use to match same-named
        ' fields in derived documents.
        Me.m_Tipo_Sec = CChar(Row("tipo_sec").ToString.Trim)
        If Not IsDBNull(Row("idx_tab")) Then : Me.m_idx_tab = CShort(Row("idx_tab")) : End If
        If Not IsDBNull(Row("width")) Then : Me.m_width = CShort(Row("width")) : End If
        Me.m_nom_col = Row("nom_col").ToString.Trim
        Me.m_valida = Row("valida").ToString.Trim
        Me.m_cmp_padre = Row("cmp_padre").ToString.Trim
        Me.m_cmp_filtro = Row("cmp_filtro").ToString.Trim
        If Not IsDBNull(Row("plantilla")) Then : Me.m_plantilla = CInt(Row("plantilla")) : End If
        Me.m_cmp_binding = Row("cmp_binding").ToString.Trim
        If Row("llave").ToString.Trim <> "" Then : Me.m_llave = Row("llave").ToString.Trim : End If
        If Not IsDBNull(Row("tab_bng")) Then : Me.m_tab_bng = CInt(Row("tab_bng")) : End If
        If Row("oculto").ToString.Trim <> "" Then : Me.m_oculto = Row("oculto").ToString.Trim : End If
        ' Only a case-insensitive "SI" yields True: "si" loads as True, "No" or any other
        ' non-blank text as False, and a blank column keeps the default True.
        If Row("ActualizaChecka").ToString.Trim <> "" Then : Me.m_ActualizaChecka = (Row("ActualizaChecka").ToString.Trim.ToUpper = "SI") : End If
        If Row("unico").ToString.Trim <> "" Then : Me.m_Unico = CChar(Row("unico").ToString.Trim) : End If
        Me.m_formula = Row("formula").ToString.Trim
        Me.m_letra = Row("letra").ToString.Trim
        If Not IsDBNull(Row("ordencalculo")) Then : Me.m_ordencalculo = CInt(Row("ordencalculo")) : End If
        If Row("sololectura").ToString.Trim <> "" Then : Me.m_sololectura = Row("sololectura").ToString.Trim : End If
        If Row("cmpbase").ToString.Trim <> "" Then : Me.m_cmpbase = CChar(Row("cmpbase").ToString.Trim) : End If
        If Row("rel_def").ToString.Trim <> "" Then : Me.m_rel_def = CChar(Row("rel_def").ToString.Trim) : End If
        Me.m_Nombre = Row("nombre").ToString.Trim
        Me.m_documentacion = Row("documentacion").ToString.Trim
        Me.m_validacionesp = Row("validacionesp").ToString.Trim
        Me.m_funcionesp = Row("funcionesp").ToString.Trim
        If Row("funcionautomatica").ToString.Trim <> "" Then : Me.m_funcionautomatica = Row("funcionautomatica").ToString.Trim : End If
        If Not IsDBNull(Row("linkbook")) Then : Me.m_LinkBook = CInt(Row("linkbook")) : End If
        If Not IsDBNull(Row("usecolor")) Then : Me.m_UseColor = CBool(Row("usecolor")) : End If
        If Not IsDBNull(Row("linkvista")) Then : Me.m_linkvista = CInt(Row("linkvista")) : End If
        ' DefValue is always overwritten, so a null column loads as an empty string, matching what
        ' the constructors set.
        m_DefValue = Row("defvalue").ToString.Trim()

        If Not (IsDBNull(Row("page_index"))) Then
            Me.m_page_index = CInt(Row("page_index"))
        End If

                If Not IsDBNull(Row("totalizable")) Then : Me.m_totalizable = CBool(Row("totalizable")) : End If

                If Not IsDBNull(Row("EnvironmentVariable")) Then : Me.m_EnvironmentVariable = CInt(Row("EnvironmentVariable")) : End If
                Me.m_DisplayFormat = Row("DisplayFormat").ToString.Trim()
                ' FunctionInParameters and FunctionOutParameters are set through inherited
                ' properties. Both are written back by the insert script and by every update
                ' script, including the propagation to derived documents.
                Me.FunctionInParameters = Row("FunctionInParameters").ToString.Trim()
                Me.FunctionOutParameters = Row("FunctionOutParameters").ToString.Trim()

            Else
                Throw New Exception("No recibí los parámetros necesarios para inicializar el campo.")
            End If
    Catch ex As Exception
      Dim msg As String = String.Format("CLS_DOC_NUM03.GetData: {0}", ex.Message)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
  End Sub

  ''' <summary>
  ''' Query by example: each property of Numero that differs from a fresh default instance becomes
  ''' an equality condition, joined with "and" in the fixed order of the checks below. Text
  ''' properties are compared with the default after trimming and upper-casing, but the SQL receives
  ''' the untrimmed text through sqlEscape. A property set to its default cannot be searched for:
  ''' C_Num 0, Width 112 or Llave "No" add no condition.
  ''' </summary>
  Public Shared Function FindBy(ByVal Numero As CLS_Doc_Num03) As CLS_Doc_Num03()
    Try
      ' Where grows as conditions are appended. Each check tests whether it is still empty to
      ' choose between the bare condition and the " and " prefix.
      Dim Where As String = ""
      Dim Datos As DataTable
      Dim Sqlstr As String
      Dim Nuevos() As CLS_Doc_Num03, Fila As DataRow
      Dim Def As CLS_Doc_Num03
      ' Assigning the function name sets the return value. A Nothing argument or an empty result
      ' therefore returns Nothing rather than an empty array, and callers must check for Nothing.
      FindBy = Nothing
      If Not Numero Is Nothing Then
        Def = New CLS_Doc_Num03
        ' For example, a probe with only Cve_Doc = 15 and Nombre = "Total" passes every check
        ' except cve_doc and nombre. The final query is then select * from dbDoc_num03 where
        ' cve_doc = 15 and nombre = 'Total', with the name after sqlEscape.
        If Numero.C_Num <> Def.C_Num Then
          If Where.Trim = String.Empty Then
            Where += "c_num = " & Numero.C_Num
          Else
            Where += " and c_num = " & Numero.C_Num
          End If
        End If
        If Numero.Cmp_Binding.Trim.ToUpper <> Def.Cmp_Binding.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "cmp_binding = '" & sqlEscape(Numero.Cmp_Binding) & "'"
          Else
            Where += " and cmp_binding = '" & sqlEscape(Numero.Cmp_Binding) & "'"
          End If
        End If
        If Numero.Cmp_Filtro.Trim.ToUpper <> Def.Cmp_Filtro.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "cmp_filtro = '" & sqlEscape(Numero.Cmp_Filtro) & "'"
          Else
            Where += " and cmp_filtro = '" & sqlEscape(Numero.Cmp_Filtro) & "'"
          End If
        End If
        If Numero.Cmp_Padre.Trim.ToUpper <> Def.Cmp_Padre.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "cmp_padre = '" & sqlEscape(Numero.Cmp_Padre) & "'"
          Else
            Where += " and cmp_padre = '" & sqlEscape(Numero.Cmp_Padre) & "'"
          End If
        End If
        ' Char properties are compared as single characters against the '0' default, so CmpBase
        ' '0' can never be searched for.
        If Numero.CmpBase <> Def.CmpBase Then
          If Where.Trim = String.Empty Then
            Where += "cmpbase = '" & sqlEscape(Numero.CmpBase) & "'"
          Else
            Where += " and cmpbase = '" & sqlEscape(Numero.CmpBase) & "'"
          End If
        End If
        If Numero.Coord_X <> Def.Coord_X Then
          If Where.Trim = String.Empty Then
            Where += "coord_x = " & Numero.Coord_X
          Else
            Where += " and coord_x = " & Numero.Coord_X
          End If
        End If
        If Numero.Coord_Y <> Def.Coord_Y Then
          If Where.Trim = String.Empty Then
            Where += "coord_y = " & Numero.Coord_Y
          Else
            Where += " and coord_y = " & Numero.Coord_Y
          End If
        End If
        ' Cve_Doc is inherited, and its default comes from the base constructor that the baseline
        ' instance runs.
        If Numero.Cve_Doc <> Def.Cve_Doc Then
          If Where.Trim = String.Empty Then
            Where += "cve_doc = " & Numero.Cve_Doc
          Else
            Where += " and cve_doc = " & Numero.Cve_Doc
          End If
        End If
        If Numero.Dato_Num.Trim.ToUpper <> Def.Dato_Num.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "dato_num = '" & sqlEscape(Numero.Dato_Num) & "'"
          Else
            Where += " and dato_num = '" & sqlEscape(Numero.Dato_Num) & "'"
          End If
        End If
        ' DefValue is the only property guarded against Nothing, since a caller may set it to
        ' Nothing and Trim would then fail. A Nothing DefValue adds no condition.
        If Not Numero.DefValue Is Nothing AndAlso Numero.DefValue.ToString.Trim.ToUpper <> Def.DefValue.ToString.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "defvalue = '" & sqlEscape(Numero.DefValue.ToString) & "'"
          Else
            Where += " and defvalue = '" & sqlEscape(Numero.DefValue.ToString) & "'"
          End If
        End If
        If Numero.Documentacion.Trim.ToUpper <> Def.Documentacion.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "documentacion = '" & sqlEscape(Numero.Documentacion) & "'"
          Else
            Where += " and documentacion = '" & sqlEscape(Numero.Documentacion) & "'"
          End If
        End If
        If Numero.Formula.Trim.ToUpper <> Def.Formula.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "formula = '" & sqlEscape(Numero.Formula) & "'"
          Else
            Where += " and formula = '" & sqlEscape(Numero.Formula) & "'"
          End If
        End If
        If Numero.FuncionAutomatica.Trim.ToUpper <> Def.FuncionAutomatica.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "funcionautomatica = '" & sqlEscape(Numero.FuncionAutomatica) & "'"
          Else
            Where += " and funcionautomatica = '" & sqlEscape(Numero.FuncionAutomatica) & "'"
          End If
        End If
        If Numero.FuncionEsp.Trim.ToUpper <> Def.FuncionEsp.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "funcionesp = '" & sqlEscape(Numero.FuncionEsp) & "'"
          Else
            Where += " and funcionesp = '" & sqlEscape(Numero.FuncionEsp) & "'"
          End If
        End If
        If Numero.Id_Num <> Def.Id_Num Then
          If Where.Trim = String.Empty Then
            Where += "id_num = " & Numero.Id_Num
          Else
            Where += " and id_num = " & Numero.Id_Num
          End If
        End If
        If Numero.Idx_Tab <> Def.Idx_Tab Then
          If Where.Trim = String.Empty Then
            Where += "idx_tab = " & Numero.Idx_Tab
          Else
            Where += " and idx_tab = " & Numero.Idx_Tab
          End If
        End If
        If Numero.Letra.Trim.ToUpper <> Def.Letra.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "letra = '" & sqlEscape(Numero.Letra) & "'"
          Else
            Where += " and letra = '" & sqlEscape(Numero.Letra) & "'"
          End If
        End If
        If Numero.LinkBook <> Def.LinkBook Then
          If Where.Trim = String.Empty Then
            Where += "linkbook = " & Numero.LinkBook
          Else
            Where += " and linkbook = " & Numero.LinkBook
          End If
        End If
        ' Booleans are compared directly and written as 1 or 0. Because the default is False, only
        ' UseColor = True can be searched for.
        If Numero.UseColor <> Def.UseColor Then
          If Where.Trim = String.Empty Then
            Where += "usecolor = " & If(Numero.UseColor, 1, 0)
          Else
            Where += " and usecolor = " & If(Numero.UseColor, 1, 0)
          End If
        End If
        If Numero.LinkVista <> Def.LinkVista Then
          If Where.Trim = String.Empty Then
            Where += "linkvista = " & Numero.LinkVista
          Else
            Where += " and linkvista = " & Numero.LinkVista
          End If
        End If
        If Numero.Llave.Trim.ToUpper <> Def.Llave.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "llave = '" & sqlEscape(Numero.Llave) & "'"
          Else
            Where += " and llave = '" & sqlEscape(Numero.Llave) & "'"
          End If
        End If
        If Numero.Nom_Col.Trim.ToUpper <> Def.Nom_Col.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "nom_col = '" & sqlEscape(Numero.Nom_Col) & "'"
          Else
            Where += " and nom_col = '" & sqlEscape(Numero.Nom_Col) & "'"
          End If
        End If
        If Numero.Nombre.Trim.ToUpper <> Def.Nombre.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "nombre = '" & sqlEscape(Numero.Nombre) & "'"
          Else
            Where += " and nombre = '" & sqlEscape(Numero.Nombre) & "'"
          End If
        End If
        If Numero.O_Num <> Def.O_Num Then
          If Where.Trim = String.Empty Then
            Where += "o_num = '" & sqlEscape(Numero.O_Num) & "'"
          Else
            Where += " and o_num = '" & sqlEscape(Numero.O_Num) & "'"
          End If
        End If
        If Numero.Oculto.Trim.ToUpper <> Def.Oculto.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "oculto = '" & sqlEscape(Numero.Oculto) & "'"
          Else
            Where += " and oculto = '" & sqlEscape(Numero.Oculto) & "'"
          End If
        End If
        If Numero.OrdenCalculo <> Def.OrdenCalculo Then
          If Where.Trim = String.Empty Then
            Where += "ordencalculo = '" & Numero.OrdenCalculo & "'"
          Else
            Where += " and ordencalculo = '" & Numero.OrdenCalculo & "'"
          End If
        End If
        If Numero.Page_Index <> Def.Page_Index Then
          If Where.Trim = String.Empty Then
            Where += "page_index = " & Numero.Page_Index
          Else
            Where += " and page_index = " & Numero.Page_Index
          End If
        End If
        If Numero.Plantilla <> Def.Plantilla Then
          If Where.Trim = String.Empty Then
            Where += "plantilla = " & Numero.Plantilla
          Else
            Where += " and plantilla = " & Numero.Plantilla
          End If
        End If
        If Numero.Rel_Def <> Def.Rel_Def Then
          If Where.Trim = String.Empty Then
            Where += "rel_def = '" & sqlEscape(Numero.Rel_Def) & "'"
          Else
            Where += " and rel_def = '" & sqlEscape(Numero.Rel_Def) & "'"
          End If
        End If
        If Numero.SoloLectura.Trim.ToUpper <> Def.SoloLectura.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "sololectura = '" & sqlEscape(Numero.SoloLectura) & "'"
          Else
            Where += " and sololectura = '" & sqlEscape(Numero.SoloLectura) & "'"
          End If
        End If
        If Numero.Tab_Bng <> Def.Tab_Bng Then
          If Where.Trim = String.Empty Then
            Where += "tab_bng = " & Numero.Tab_Bng
          Else
            Where += " and tab_bng = " & Numero.Tab_Bng
          End If
        End If
        ' Tipo_Sec is compared as a value without trimming or upper-casing, so a lower-case
        ' section letter produces its own condition.
        If Numero.Tipo_Sec <> Def.Tipo_Sec Then
          If Where.Trim = String.Empty Then
            Where += "tipo_sec = '" & sqlEscape(Numero.Tipo_Sec) & "'"
          Else
            Where += " and tipo_sec = '" & sqlEscape(Numero.Tipo_Sec) & "'"
          End If
        End If
        If Numero.Valida.Trim.ToUpper <> Def.Valida.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "valida = '" & sqlEscape(Numero.Valida) & "'"
          Else
            Where += " and valida = '" & sqlEscape(Numero.Valida) & "'"
          End If
        End If
        If Numero.ValidacionEsp.Trim.ToUpper <> Def.ValidacionEsp.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "validacionesp = '" & sqlEscape(Numero.ValidacionEsp) & "'"
          Else
            Where += " and validacionesp = '" & sqlEscape(Numero.ValidacionEsp) & "'"
          End If
        End If
        If Numero.Width <> Def.Width Then
          If Where.Trim = String.Empty Then
            Where += "width = " & Numero.Width
          Else
            Where += " and width = '" & Numero.Width & "'"
          End If
        End If
        ' When no property differs, Where stays empty and the select returns every row of the
        ' table.
        If Where.Trim <> String.Empty Then
          Where = " where " & Where
        End If
        ' This overload runs against CONFIG.SystemConnectionString; the ConnectionString held by
        ' Numero is not consulted.
        Sqlstr = "select * from dbDoc_num03 " & Where
        Datos = SqlHelper.ExecuteDatatable(Sqlstr, CONFIG.SystemConnectionString)
        If Not Datos Is Nothing AndAlso Datos.Rows.Count > 0 Then
          ' Nuevos starts empty, and ReDim Preserve grows it by one slot per row. At Length 0,
          ' ReDim Preserve Nuevos(0) gives Length 1 and the new object goes to index 0; the next
          ' row goes to index 1.
          Nuevos = New CLS_Doc_Num03() {}
          For Each Fila In Datos.Rows
            ReDim Preserve Nuevos(Nuevos.Length)
            ' Each element is built with the DataRow constructor, so each runs GetData(Row) and
            ' needs every column, which select * supplies.
            Nuevos(Nuevos.Length - 1) = New CLS_Doc_Num03(Fila)
          Next
          Return Nuevos
        End If
      Else
        ' A Nothing probe only writes a console message and falls through to return Nothing; no
        ' exception is raised.
        Console.WriteLine("El objeto que se recibió no contiene referencia a objeto CLS_DOC_NUM03")
      End If
    Catch ex As Exception
      Dim msg As String = String.Format("CLS_DOC_NUM03.FindBy: {0}", ex.Message)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
  End Function

  ''' <summary>
  ''' Same query-by-example as the one-argument FindBy, but run against the given connection string.
  ''' UseColor is checked first here, so its condition leads the WHERE text; for the same probe the
  ''' set of conditions, and so the rows returned, are the same.
  ''' </summary>
  Public Shared Function FindBy(ByVal Numero As CLS_Doc_Num03, ByVal ConnectionString As String) As CLS_Doc_Num03()
    Try
      Dim Where As String = ""
      Dim Datos As DataTable
      Dim Sqlstr As String
      Dim Nuevos() As CLS_Doc_Num03, Fila As DataRow
      Dim Def As CLS_Doc_Num03
      FindBy = Nothing
      If Not Numero Is Nothing Then
        Def = New CLS_Doc_Num03
        If Numero.UseColor <> Def.UseColor Then
          If Where.Trim = String.Empty Then
            Where += "usecolor = " & If(Numero.UseColor, 1, 0)
          Else
            Where += " and usecolor = " & If(Numero.UseColor, 1, 0)
          End If
        End If
        If Numero.C_Num <> Def.C_Num Then
          If Where.Trim = String.Empty Then
            Where += "c_num = " & Numero.C_Num
          Else
            Where += " and c_num = " & Numero.C_Num
          End If
        End If
        If Numero.Cmp_Binding.Trim.ToUpper <> Def.Cmp_Binding.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "cmp_binding = '" & sqlEscape(Numero.Cmp_Binding) & "'"
          Else
            Where += " and cmp_binding = '" & sqlEscape(Numero.Cmp_Binding) & "'"
          End If
        End If
        If Numero.Cmp_Filtro.Trim.ToUpper <> Def.Cmp_Filtro.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "cmp_filtro = '" & sqlEscape(Numero.Cmp_Filtro) & "'"
          Else
            Where += " and cmp_filtro = '" & sqlEscape(Numero.Cmp_Filtro) & "'"
          End If
        End If
        If Numero.Cmp_Padre.Trim.ToUpper <> Def.Cmp_Padre.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "cmp_padre = '" & sqlEscape(Numero.Cmp_Padre) & "'"
          Else
            Where += " and cmp_padre = '" & sqlEscape(Numero.Cmp_Padre) & "'"
          End If
        End If
        If Numero.CmpBase <> Def.CmpBase Then
          If Where.Trim = String.Empty Then
            Where += "cmpbase = '" & sqlEscape(Numero.CmpBase) & "'"
          Else
            Where += " and cmpbase = '" & sqlEscape(Numero.CmpBase) & "'"
          End If
        End If
        If Numero.Coord_X <> Def.Coord_X Then
          If Where.Trim = String.Empty Then
            Where += "coord_x = " & Numero.Coord_X
          Else
            Where += " and coord_x = " & Numero.Coord_X
          End If
        End If
        If Numero.Coord_Y <> Def.Coord_Y Then
          If Where.Trim = String.Empty Then
            Where += "coord_y = " & Numero.Coord_Y
          Else
            Where += " and coord_y = " & Numero.Coord_Y
          End If
        End If
        ' A probe carrying only a Cve_Doc lists every field of that template, since no other
        ' property differs from the baseline.
        If Numero.Cve_Doc <> Def.Cve_Doc Then
          If Where.Trim = String.Empty Then
            Where += "cve_doc = " & Numero.Cve_Doc
          Else
            Where += " and cve_doc = " & Numero.Cve_Doc
          End If
        End If
        If Numero.Dato_Num.Trim.ToUpper <> Def.Dato_Num.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "dato_num = '" & sqlEscape(Numero.Dato_Num) & "'"
          Else
            Where += " and dato_num = '" & sqlEscape(Numero.Dato_Num) & "'"
          End If
        End If
        If Not Numero.DefValue Is Nothing AndAlso Numero.DefValue.ToString.Trim.ToUpper <> Def.DefValue.ToString.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "defvalue = '" & sqlEscape(Numero.DefValue.ToString) & "'"
          Else
            Where += " and defvalue = '" & sqlEscape(Numero.DefValue.ToString) & "'"
          End If
        End If
        If Numero.Documentacion.Trim.ToUpper <> Def.Documentacion.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "documentacion = '" & sqlEscape(Numero.Documentacion) & "'"
          Else
            Where += " and documentacion = '" & sqlEscape(Numero.Documentacion) & "'"
          End If
        End If
        If Numero.Formula.Trim.ToUpper <> Def.Formula.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "formula = '" & sqlEscape(Numero.Formula) & "'"
          Else
            Where += " and formula = '" & sqlEscape(Numero.Formula) & "'"
          End If
        End If
        If Numero.FuncionAutomatica.Trim.ToUpper <> Def.FuncionAutomatica.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "funcionautomatica = '" & sqlEscape(Numero.FuncionAutomatica) & "'"
          Else
            Where += " and funcionautomatica = '" & sqlEscape(Numero.FuncionAutomatica) & "'"
          End If
        End If
        If Numero.FuncionEsp.Trim.ToUpper <> Def.FuncionEsp.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "funcionesp = '" & sqlEscape(Numero.FuncionEsp) & "'"
          Else
            Where += " and funcionesp = '" & sqlEscape(Numero.FuncionEsp) & "'"
          End If
        End If
        If Numero.Id_Num <> Def.Id_Num Then
          If Where.Trim = String.Empty Then
            Where += "id_num = " & Numero.Id_Num
          Else
            Where += " and id_num = " & Numero.Id_Num
          End If
        End If
        If Numero.Idx_Tab <> Def.Idx_Tab Then
          If Where.Trim = String.Empty Then
            Where += "idx_tab = " & Numero.Idx_Tab
          Else
            Where += " and idx_tab = " & Numero.Idx_Tab
          End If
        End If
        If Numero.Letra.Trim.ToUpper <> Def.Letra.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "letra = '" & sqlEscape(Numero.Letra) & "'"
          Else
            Where += " and letra = '" & sqlEscape(Numero.Letra) & "'"
          End If
        End If
        If Numero.LinkBook <> Def.LinkBook Then
          If Where.Trim = String.Empty Then
            Where += "linkbook = " & Numero.LinkBook
          Else
            Where += " and linkbook = " & Numero.LinkBook
          End If
        End If
        If Numero.LinkVista <> Def.LinkVista Then
          If Where.Trim = String.Empty Then
            Where += "linkvista = " & Numero.LinkVista
          Else
            Where += " and linkvista = " & Numero.LinkVista
          End If
        End If
        If Numero.Llave.Trim.ToUpper <> Def.Llave.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "llave = '" & sqlEscape(Numero.Llave) & "'"
          Else
            Where += " and llave = '" & sqlEscape(Numero.Llave) & "'"
          End If
        End If
        If Numero.Nom_Col.Trim.ToUpper <> Def.Nom_Col.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "nom_col = '" & sqlEscape(Numero.Nom_Col) & "'"
          Else
            Where += " and nom_col = '" & sqlEscape(Numero.Nom_Col) & "'"
          End If
        End If
        ' Nombre and Tipo_Sec together with Cve_Doc form the same key the triple-keyed
        ' GetUpdateScript uses to find a field.
        If Numero.Nombre.Trim.ToUpper <> Def.Nombre.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "nombre = '" & sqlEscape(Numero.Nombre) & "'"
          Else
            Where += " and nombre = '" & sqlEscape(Numero.Nombre) & "'"
          End If
        End If
        If Numero.O_Num <> Def.O_Num Then
          If Where.Trim = String.Empty Then
            Where += "o_num = '" & sqlEscape(Numero.O_Num) & "'"
          Else
            Where += " and o_num = '" & sqlEscape(Numero.O_Num) & "'"
          End If
        End If
        If Numero.Oculto.Trim.ToUpper <> Def.Oculto.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "oculto = '" & sqlEscape(Numero.Oculto) & "'"
          Else
            Where += " and oculto = '" & sqlEscape(Numero.Oculto) & "'"
          End If
        End If
        If Numero.OrdenCalculo <> Def.OrdenCalculo Then
          If Where.Trim = String.Empty Then
            Where += "ordencalculo = '" & Numero.OrdenCalculo & "'"
          Else
            Where += " and ordencalculo = '" & Numero.OrdenCalculo & "'"
          End If
        End If
        If Numero.Page_Index <> Def.Page_Index Then
          If Where.Trim = String.Empty Then
            Where += "page_index = " & Numero.Page_Index
          Else
            Where += " and page_index = " & Numero.Page_Index
          End If
        End If
        If Numero.Plantilla <> Def.Plantilla Then
          If Where.Trim = String.Empty Then
            Where += "plantilla = " & Numero.Plantilla
          Else
            Where += " and plantilla = " & Numero.Plantilla
          End If
        End If
        If Numero.Rel_Def <> Def.Rel_Def Then
          If Where.Trim = String.Empty Then
            Where += "rel_def = '" & sqlEscape(Numero.Rel_Def) & "'"
          Else
            Where += " and rel_def = '" & sqlEscape(Numero.Rel_Def) & "'"
          End If
        End If
        If Numero.SoloLectura.Trim.ToUpper <> Def.SoloLectura.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "sololectura = '" & sqlEscape(Numero.SoloLectura) & "'"
          Else
            Where += " and sololectura = '" & sqlEscape(Numero.SoloLectura) & "'"
          End If
        End If
        If Numero.Tab_Bng <> Def.Tab_Bng Then
          If Where.Trim = String.Empty Then
            Where += "tab_bng = " & Numero.Tab_Bng
          Else
            Where += " and tab_bng = " & Numero.Tab_Bng
          End If
        End If
        If Numero.Tipo_Sec <> Def.Tipo_Sec Then
          If Where.Trim = String.Empty Then
            Where += "tipo_sec = '" & sqlEscape(Numero.Tipo_Sec) & "'"
          Else
            Where += " and tipo_sec = '" & sqlEscape(Numero.Tipo_Sec) & "'"
          End If
        End If
        If Numero.Valida.Trim.ToUpper <> Def.Valida.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "valida = '" & sqlEscape(Numero.Valida) & "'"
          Else
            Where += " and valida = '" & sqlEscape(Numero.Valida) & "'"
          End If
        End If
        If Numero.ValidacionEsp.Trim.ToUpper <> Def.ValidacionEsp.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "validacionesp = '" & sqlEscape(Numero.ValidacionEsp) & "'"
          Else
            Where += " and validacionesp = '" & sqlEscape(Numero.ValidacionEsp) & "'"
          End If
        End If
        If Numero.Width <> Def.Width Then
          If Where.Trim = String.Empty Then
            Where += "width = " & Numero.Width
          Else
            Where += " and width = '" & Numero.Width & "'"
          End If
        End If
        If Where.Trim <> String.Empty Then
          Where = " where " & Where
        End If
        Sqlstr = "select * from dbDoc_num03 " & Where
        Datos = SqlHelper.ExecuteDatatable(Sqlstr, ConnectionString)
        ' As in the other overload, an empty result returns Nothing, not an empty array.
        If Not Datos Is Nothing AndAlso Datos.Rows.Count > 0 Then
          Nuevos = New CLS_Doc_Num03() {}
          For Each Fila In Datos.Rows
            ReDim Preserve Nuevos(Nuevos.Length)
            Nuevos(Nuevos.Length - 1) = New CLS_Doc_Num03(Fila)
          Next
          Return Nuevos
        End If
      Else
        Console.WriteLine("El objeto que se recibió no contiene referencia a objeto CLS_DOC_NUM03")
      End If
    Catch ex As Exception
      Dim msg As String = String.Format("CLS_DOC_NUM03.FindBy: {0}", ex.Message)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
  End Function

  ''' <summary>
  ''' Runs the same filter as FindBy but selects only id_num, dato_num, nombre, idx_tab and
  ''' tipo_sec. Each result is a default instance with just those five properties filled, so every
  ''' other property, including Cve_Doc, keeps its default. Update writes every column, so calling
  ''' it on such an object would store those defaults in the row.
  ''' </summary>
  Public Shared Function SimpleHelp_FindBy(ByVal Numero As CLS_Doc_Num03) As CLS_Doc_Num03()
    Try
      Dim Where As String = ""
      Dim Datos As DataTable
      Dim Sqlstr As String
      Dim Nuevos() As CLS_Doc_Num03, Fila As DataRow
      Dim Def As CLS_Doc_Num03
      SimpleHelp_FindBy = Nothing
      If Not Numero Is Nothing Then
        Def = New CLS_Doc_Num03
        If Numero.C_Num <> Def.C_Num Then
          If Where.Trim = String.Empty Then
            Where += "c_num = " & Numero.C_Num
          Else
            Where += " and c_num = " & Numero.C_Num
          End If
        End If
        If Numero.Cmp_Binding.Trim.ToUpper <> Def.Cmp_Binding.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "cmp_binding = '" & sqlEscape(Numero.Cmp_Binding) & "'"
          Else
            Where += " and cmp_binding = '" & sqlEscape(Numero.Cmp_Binding) & "'"
          End If
        End If
        If Numero.Cmp_Filtro.Trim.ToUpper <> Def.Cmp_Filtro.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "cmp_filtro = '" & sqlEscape(Numero.Cmp_Filtro) & "'"
          Else
            Where += " and cmp_filtro = '" & sqlEscape(Numero.Cmp_Filtro) & "'"
          End If
        End If
        If Numero.Cmp_Padre.Trim.ToUpper <> Def.Cmp_Padre.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "cmp_padre = '" & sqlEscape(Numero.Cmp_Padre) & "'"
          Else
            Where += " and cmp_padre = '" & sqlEscape(Numero.Cmp_Padre) & "'"
          End If
        End If
        If Numero.CmpBase <> Def.CmpBase Then
          If Where.Trim = String.Empty Then
            Where += "cmpbase = '" & sqlEscape(Numero.CmpBase) & "'"
          Else
            Where += " and cmpbase = '" & sqlEscape(Numero.CmpBase) & "'"
          End If
        End If
        If Numero.Coord_X <> Def.Coord_X Then
          If Where.Trim = String.Empty Then
            Where += "coord_x = " & Numero.Coord_X
          Else
            Where += " and coord_x = " & Numero.Coord_X
          End If
        End If
        If Numero.Coord_Y <> Def.Coord_Y Then
          If Where.Trim = String.Empty Then
            Where += "coord_y = " & Numero.Coord_Y
          Else
            Where += " and coord_y = " & Numero.Coord_Y
          End If
        End If
        If Numero.Cve_Doc <> Def.Cve_Doc Then
          If Where.Trim = String.Empty Then
            Where += "cve_doc = " & Numero.Cve_Doc
          Else
            Where += " and cve_doc = " & Numero.Cve_Doc
          End If
        End If
        If Numero.Dato_Num.Trim.ToUpper <> Def.Dato_Num.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "dato_num = '" & sqlEscape(Numero.Dato_Num) & "'"
          Else
            Where += " and dato_num = '" & sqlEscape(Numero.Dato_Num) & "'"
          End If
        End If
        ' DefValue.Trim is called directly here, without the ToString used in FindBy; for a String
        ' the outcome is the same.
        If Not Numero.DefValue Is Nothing AndAlso Numero.DefValue.Trim.ToUpper <> Def.DefValue.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "defvalue = '" & sqlEscape(Numero.DefValue.ToString) & "'"
          Else
            Where += " and defvalue = '" & sqlEscape(Numero.DefValue.ToString) & "'"
          End If
        End If
        If Numero.Documentacion.Trim.ToUpper <> Def.Documentacion.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "documentacion = '" & sqlEscape(Numero.Documentacion) & "'"
          Else
            Where += " and documentacion = '" & sqlEscape(Numero.Documentacion) & "'"
          End If
        End If
        If Numero.Formula.Trim.ToUpper <> Def.Formula.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "formula = '" & sqlEscape(Numero.Formula) & "'"
          Else
            Where += " and formula = '" & sqlEscape(Numero.Formula) & "'"
          End If
        End If
        If Numero.FuncionAutomatica.Trim.ToUpper <> Def.FuncionAutomatica.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "funcionautomatica = '" & sqlEscape(Numero.FuncionAutomatica) & "'"
          Else
            Where += " and funcionautomatica = '" & sqlEscape(Numero.FuncionAutomatica) & "'"
          End If
        End If
        If Numero.FuncionEsp.Trim.ToUpper <> Def.FuncionEsp.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "funcionesp = '" & sqlEscape(Numero.FuncionEsp) & "'"
          Else
            Where += " and funcionesp = '" & sqlEscape(Numero.FuncionEsp) & "'"
          End If
        End If
        If Numero.Id_Num <> Def.Id_Num Then
          If Where.Trim = String.Empty Then
            Where += "id_num = " & Numero.Id_Num
          Else
            Where += " and id_num = " & Numero.Id_Num
          End If
        End If
        If Numero.Idx_Tab <> Def.Idx_Tab Then
          If Where.Trim = String.Empty Then
            Where += "idx_tab = " & Numero.Idx_Tab
          Else
            Where += " and idx_tab = " & Numero.Idx_Tab
          End If
        End If
        If Numero.Letra.Trim.ToUpper <> Def.Letra.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "letra = '" & sqlEscape(Numero.Letra) & "'"
          Else
            Where += " and letra = '" & sqlEscape(Numero.Letra) & "'"
          End If
        End If
        If Numero.LinkBook <> Def.LinkBook Then
          If Where.Trim = String.Empty Then
            Where += "linkbook = " & Numero.LinkBook
          Else
            Where += " and linkbook = " & Numero.LinkBook
          End If
        End If
        If Numero.UseColor <> Def.UseColor Then
          If Where.Trim = String.Empty Then
            Where += "usecolor = " & If(Numero.UseColor, 1, 0)
          Else
            Where += " and usecolor = " & If(Numero.UseColor, 1, 0)
          End If
        End If
        If Numero.LinkVista <> Def.LinkVista Then
          If Where.Trim = String.Empty Then
            Where += "linkvista = " & Numero.LinkVista
          Else
            Where += " and linkvista = " & Numero.LinkVista
          End If
        End If
        If Numero.Llave.Trim.ToUpper <> Def.Llave.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "llave = '" & sqlEscape(Numero.Llave) & "'"
          Else
            Where += " and llave = '" & sqlEscape(Numero.Llave) & "'"
          End If
        End If
        If Numero.Nom_Col.Trim.ToUpper <> Def.Nom_Col.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "nom_col = '" & sqlEscape(Numero.Nom_Col) & "'"
          Else
            Where += " and nom_col = '" & sqlEscape(Numero.Nom_Col) & "'"
          End If
        End If
        If Numero.Nombre.Trim.ToUpper <> Def.Nombre.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "nombre = '" & sqlEscape(Numero.Nombre) & "'"
          Else
            Where += " and nombre = '" & sqlEscape(Numero.Nombre) & "'"
          End If
        End If
        If Numero.O_Num <> Def.O_Num Then
          If Where.Trim = String.Empty Then
            Where += "o_num = '" & sqlEscape(Numero.O_Num) & "'"
          Else
            Where += " and o_num = '" & sqlEscape(Numero.O_Num) & "'"
          End If
        End If
        If Numero.Oculto.Trim.ToUpper <> Def.Oculto.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "oculto = '" & sqlEscape(Numero.Oculto) & "'"
          Else
            Where += " and oculto = '" & sqlEscape(Numero.Oculto) & "'"
          End If
        End If
        If Numero.OrdenCalculo <> Def.OrdenCalculo Then
          If Where.Trim = String.Empty Then
            Where += "ordencalculo = '" & Numero.OrdenCalculo & "'"
          Else
            Where += " and ordencalculo = '" & Numero.OrdenCalculo & "'"
          End If
        End If
        If Numero.Page_Index <> Def.Page_Index Then
          If Where.Trim = String.Empty Then
            Where += "page_index = " & Numero.Page_Index
          Else
            Where += " and page_index = " & Numero.Page_Index
          End If
        End If
        If Numero.Plantilla <> Def.Plantilla Then
          If Where.Trim = String.Empty Then
            Where += "plantilla = " & Numero.Plantilla
          Else
            Where += " and plantilla = " & Numero.Plantilla
          End If
        End If
        If Numero.Rel_Def <> Def.Rel_Def Then
          If Where.Trim = String.Empty Then
            Where += "rel_def = '" & sqlEscape(Numero.Rel_Def) & "'"
          Else
            Where += " and rel_def = '" & sqlEscape(Numero.Rel_Def) & "'"
          End If
        End If
        If Numero.SoloLectura.Trim.ToUpper <> Def.SoloLectura.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "sololectura = '" & sqlEscape(Numero.SoloLectura) & "'"
          Else
            Where += " and sololectura = '" & sqlEscape(Numero.SoloLectura) & "'"
          End If
        End If
        If Numero.Tab_Bng <> Def.Tab_Bng Then
          If Where.Trim = String.Empty Then
            Where += "tab_bng = " & Numero.Tab_Bng
          Else
            Where += " and tab_bng = " & Numero.Tab_Bng
          End If
        End If
        If Numero.Tipo_Sec <> Def.Tipo_Sec Then
          If Where.Trim = String.Empty Then
            Where += "tipo_sec = '" & sqlEscape(Numero.Tipo_Sec) & "'"
          Else
            Where += " and tipo_sec = '" & sqlEscape(Numero.Tipo_Sec) & "'"
          End If
        End If
        If Numero.Valida.Trim.ToUpper <> Def.Valida.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "valida = '" & sqlEscape(Numero.Valida) & "'"
          Else
            Where += " and valida = '" & sqlEscape(Numero.Valida) & "'"
          End If
        End If
        If Numero.ValidacionEsp.Trim.ToUpper <> Def.ValidacionEsp.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "validacionesp = '" & sqlEscape(Numero.ValidacionEsp) & "'"
          Else
            Where += " and validacionesp = '" & sqlEscape(Numero.ValidacionEsp) & "'"
          End If
        End If
        If Numero.Width <> Def.Width Then
          If Where.Trim = String.Empty Then
            Where += "width = " & Numero.Width
          Else
            Where += " and width = '" & Numero.Width & "'"
          End If
        End If
        If Where.Trim <> String.Empty Then
          Where = " where " & Where
        End If
        ' The narrow column list is why results are filled property by property instead of through
        ' New(Fila), whose GetData(Row) reads columns this select does not return.
        Sqlstr = "select id_num, dato_num, nombre, idx_tab, tipo_sec from dbDoc_num03 " & Where
        Datos = SqlHelper.ExecuteDatatable(Sqlstr, CONFIG.SystemConnectionString)
        If Not Datos Is Nothing AndAlso Datos.Rows.Count > 0 Then
          Nuevos = New CLS_Doc_Num03() {}
          For Each Fila In Datos.Rows
            ReDim Preserve Nuevos(Nuevos.Length)
            Nuevos(Nuevos.Length - 1) = New CLS_Doc_Num03
            With Nuevos(Nuevos.Length - 1)
              ' id_num is read without a DBNull check. tipo_sec keeps only its first character
              ' through CChar, and idx_tab stays at 0 when the column is null.
              .Id_Num = CInt(Fila("id_num"))
              .Dato_Num = Fila("dato_num").ToString.Trim
              .Nombre = Fila("nombre").ToString.Trim
              .Tipo_Sec = CChar(Fila("tipo_sec").ToString.Trim)
              If Not IsDBNull(Fila("idx_tab")) Then : .Idx_Tab = CShort(Fila("idx_tab")) : End If
            End With
          Next
          Return Nuevos
        End If
      Else
        Console.WriteLine("El objeto que se recibió no contiene referencia a objeto CLS_DOC_NUM03")
      End If
    Catch ex As Exception
      Dim msg As String = String.Format("CLS_DOC_NUM03.SimpleHelp_FindBy: {0}", ex.Message)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
  End Function

  ''' <summary>
  ''' Narrow-select variant that takes an explicit connection string. As in the two-argument FindBy,
  ''' UseColor is tested first, which changes only the order of the conditions.
  ''' </summary>
  Public Shared Function SimpleHelp_FindBy(ByVal Numero As CLS_Doc_Num03, ByVal connectionString As String) As CLS_Doc_Num03()
    Try
      Dim Where As String = ""
      Dim Datos As DataTable
      Dim Sqlstr As String
      Dim Nuevos() As CLS_Doc_Num03, Fila As DataRow
      Dim Def As CLS_Doc_Num03
      SimpleHelp_FindBy = Nothing
      If Not Numero Is Nothing Then
        Def = New CLS_Doc_Num03
        If Numero.UseColor <> Def.UseColor Then
          If Where.Trim = String.Empty Then
            Where += "usecolor = " & If(Numero.UseColor, 1, 0)
          Else
            Where += " and usecolor = " & If(Numero.UseColor, 1, 0)
          End If
        End If
        If Numero.C_Num <> Def.C_Num Then
          If Where.Trim = String.Empty Then
            Where += "c_num = " & Numero.C_Num
          Else
            Where += " and c_num = " & Numero.C_Num
          End If
        End If
        If Numero.Cmp_Binding.Trim.ToUpper <> Def.Cmp_Binding.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "cmp_binding = '" & sqlEscape(Numero.Cmp_Binding) & "'"
          Else
            Where += " and cmp_binding = '" & sqlEscape(Numero.Cmp_Binding) & "'"
          End If
        End If
        If Numero.Cmp_Filtro.Trim.ToUpper <> Def.Cmp_Filtro.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "cmp_filtro = '" & sqlEscape(Numero.Cmp_Filtro) & "'"
          Else
            Where += " and cmp_filtro = '" & sqlEscape(Numero.Cmp_Filtro) & "'"
          End If
        End If
        If Numero.Cmp_Padre.Trim.ToUpper <> Def.Cmp_Padre.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "cmp_padre = '" & sqlEscape(Numero.Cmp_Padre) & "'"
          Else
            Where += " and cmp_padre = '" & sqlEscape(Numero.Cmp_Padre) & "'"
          End If
        End If
        If Numero.CmpBase <> Def.CmpBase Then
          If Where.Trim = String.Empty Then
            Where += "cmpbase = '" & sqlEscape(Numero.CmpBase) & "'"
          Else
            Where += " and cmpbase = '" & sqlEscape(Numero.CmpBase) & "'"
          End If
        End If
        If Numero.Coord_X <> Def.Coord_X Then
          If Where.Trim = String.Empty Then
            Where += "coord_x = " & Numero.Coord_X
          Else
            Where += " and coord_x = " & Numero.Coord_X
          End If
        End If
        If Numero.Coord_Y <> Def.Coord_Y Then
          If Where.Trim = String.Empty Then
            Where += "coord_y = " & Numero.Coord_Y
          Else
            Where += " and coord_y = " & Numero.Coord_Y
          End If
        End If
        ' Conditions here are built with the same baseline rules as FindBy, so a probe's default
        ' values never narrow the result.
        If Numero.Cve_Doc <> Def.Cve_Doc Then
          If Where.Trim = String.Empty Then
            Where += "cve_doc = " & Numero.Cve_Doc
          Else
            Where += " and cve_doc = " & Numero.Cve_Doc
          End If
        End If
        If Numero.Dato_Num.Trim.ToUpper <> Def.Dato_Num.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "dato_num = '" & sqlEscape(Numero.Dato_Num) & "'"
          Else
            Where += " and dato_num = '" & sqlEscape(Numero.Dato_Num) & "'"
          End If
        End If
        If Not Numero.DefValue Is Nothing AndAlso Numero.DefValue.Trim.ToUpper <> Def.DefValue.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "defvalue = '" & sqlEscape(Numero.DefValue.ToString) & "'"
          Else
            Where += " and defvalue = '" & sqlEscape(Numero.DefValue.ToString) & "'"
          End If
        End If
        If Numero.Documentacion.Trim.ToUpper <> Def.Documentacion.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "documentacion = '" & sqlEscape(Numero.Documentacion) & "'"
          Else
            Where += " and documentacion = '" & sqlEscape(Numero.Documentacion) & "'"
          End If
        End If
        If Numero.Formula.Trim.ToUpper <> Def.Formula.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "formula = '" & sqlEscape(Numero.Formula) & "'"
          Else
            Where += " and formula = '" & sqlEscape(Numero.Formula) & "'"
          End If
        End If
        If Numero.FuncionAutomatica.Trim.ToUpper <> Def.FuncionAutomatica.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "funcionautomatica = '" & sqlEscape(Numero.FuncionAutomatica) & "'"
          Else
            Where += " and funcionautomatica = '" & sqlEscape(Numero.FuncionAutomatica) & "'"
          End If
        End If
        If Numero.FuncionEsp.Trim.ToUpper <> Def.FuncionEsp.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "funcionesp = '" & sqlEscape(Numero.FuncionEsp) & "'"
          Else
            Where += " and funcionesp = '" & sqlEscape(Numero.FuncionEsp) & "'"
          End If
        End If
        If Numero.Id_Num <> Def.Id_Num Then
          If Where.Trim = String.Empty Then
            Where += "id_num = " & Numero.Id_Num
          Else
            Where += " and id_num = " & Numero.Id_Num
          End If
        End If
        If Numero.Idx_Tab <> Def.Idx_Tab Then
          If Where.Trim = String.Empty Then
            Where += "idx_tab = " & Numero.Idx_Tab
          Else
            Where += " and idx_tab = " & Numero.Idx_Tab
          End If
        End If
        If Numero.Letra.Trim.ToUpper <> Def.Letra.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "letra = '" & sqlEscape(Numero.Letra) & "'"
          Else
            Where += " and letra = '" & sqlEscape(Numero.Letra) & "'"
          End If
        End If
        If Numero.LinkBook <> Def.LinkBook Then
          If Where.Trim = String.Empty Then
            Where += "linkbook = " & Numero.LinkBook
          Else
            Where += " and linkbook = " & Numero.LinkBook
          End If
        End If
        If Numero.LinkVista <> Def.LinkVista Then
          If Where.Trim = String.Empty Then
            Where += "linkvista = " & Numero.LinkVista
          Else
            Where += " and linkvista = " & Numero.LinkVista
          End If
        End If
        If Numero.Llave.Trim.ToUpper <> Def.Llave.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "llave = '" & sqlEscape(Numero.Llave) & "'"
          Else
            Where += " and llave = '" & sqlEscape(Numero.Llave) & "'"
          End If
        End If
        If Numero.Nom_Col.Trim.ToUpper <> Def.Nom_Col.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "nom_col = '" & sqlEscape(Numero.Nom_Col) & "'"
          Else
            Where += " and nom_col = '" & sqlEscape(Numero.Nom_Col) & "'"
          End If
        End If
        ' Nombre is compared case-insensitively against the empty default, but the condition sends
        ' the name as given, so matching case in the database follows its collation.
        If Numero.Nombre.Trim.ToUpper <> Def.Nombre.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "nombre = '" & sqlEscape(Numero.Nombre) & "'"
          Else
            Where += " and nombre = '" & sqlEscape(Numero.Nombre) & "'"
          End If
        End If
        If Numero.O_Num <> Def.O_Num Then
          If Where.Trim = String.Empty Then
            Where += "o_num = '" & sqlEscape(Numero.O_Num) & "'"
          Else
            Where += " and o_num = '" & sqlEscape(Numero.O_Num) & "'"
          End If
        End If
        If Numero.Oculto.Trim.ToUpper <> Def.Oculto.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "oculto = '" & sqlEscape(Numero.Oculto) & "'"
          Else
            Where += " and oculto = '" & sqlEscape(Numero.Oculto) & "'"
          End If
        End If
        If Numero.OrdenCalculo <> Def.OrdenCalculo Then
          If Where.Trim = String.Empty Then
            Where += "ordencalculo = '" & Numero.OrdenCalculo & "'"
          Else
            Where += " and ordencalculo = '" & Numero.OrdenCalculo & "'"
          End If
        End If
        If Numero.Page_Index <> Def.Page_Index Then
          If Where.Trim = String.Empty Then
            Where += "page_index = " & Numero.Page_Index
          Else
            Where += " and page_index = " & Numero.Page_Index
          End If
        End If
        If Numero.Plantilla <> Def.Plantilla Then
          If Where.Trim = String.Empty Then
            Where += "plantilla = " & Numero.Plantilla
          Else
            Where += " and plantilla = " & Numero.Plantilla
          End If
        End If
        If Numero.Rel_Def <> Def.Rel_Def Then
          If Where.Trim = String.Empty Then
            Where += "rel_def = '" & sqlEscape(Numero.Rel_Def) & "'"
          Else
            Where += " and rel_def = '" & sqlEscape(Numero.Rel_Def) & "'"
          End If
        End If
        If Numero.SoloLectura.Trim.ToUpper <> Def.SoloLectura.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "sololectura = '" & sqlEscape(Numero.SoloLectura) & "'"
          Else
            Where += " and sololectura = '" & sqlEscape(Numero.SoloLectura) & "'"
          End If
        End If
        If Numero.Tab_Bng <> Def.Tab_Bng Then
          If Where.Trim = String.Empty Then
            Where += "tab_bng = " & Numero.Tab_Bng
          Else
            Where += " and tab_bng = " & Numero.Tab_Bng
          End If
        End If
        ' Tipo_Sec is compared without trimming, unlike the string properties around it.
        If Numero.Tipo_Sec <> Def.Tipo_Sec Then
          If Where.Trim = String.Empty Then
            Where += "tipo_sec = '" & sqlEscape(Numero.Tipo_Sec) & "'"
          Else
            Where += " and tipo_sec = '" & sqlEscape(Numero.Tipo_Sec) & "'"
          End If
        End If
        If Numero.Valida.Trim.ToUpper <> Def.Valida.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "valida = '" & sqlEscape(Numero.Valida) & "'"
          Else
            Where += " and valida = '" & sqlEscape(Numero.Valida) & "'"
          End If
        End If
        If Numero.ValidacionEsp.Trim.ToUpper <> Def.ValidacionEsp.Trim.ToUpper Then
          If Where.Trim = String.Empty Then
            Where += "validacionesp = '" & sqlEscape(Numero.ValidacionEsp) & "'"
          Else
            Where += " and validacionesp = '" & sqlEscape(Numero.ValidacionEsp) & "'"
          End If
        End If
        If Numero.Width <> Def.Width Then
          If Where.Trim = String.Empty Then
            Where += "width = " & Numero.Width
          Else
            Where += " and width = '" & Numero.Width & "'"
          End If
        End If
        If Where.Trim <> String.Empty Then
          Where = " where " & Where
        End If
        Sqlstr = "select id_num, dato_num, nombre, idx_tab, tipo_sec from dbDoc_num03 " & Where
        Datos = SqlHelper.ExecuteDatatable(Sqlstr, connectionString)
        If Not Datos Is Nothing AndAlso Datos.Rows.Count > 0 Then
          Nuevos = New CLS_Doc_Num03() {}
          For Each Fila In Datos.Rows
            ReDim Preserve Nuevos(Nuevos.Length)
            Nuevos(Nuevos.Length - 1) = New CLS_Doc_Num03
            With Nuevos(Nuevos.Length - 1)
              .Id_Num = CInt(Fila("id_num"))
              .Dato_Num = Fila("dato_num").ToString.Trim
              .Nombre = Fila("nombre").ToString.Trim
              .Tipo_Sec = CChar(Fila("tipo_sec").ToString.Trim)
              If Not IsDBNull(Fila("idx_tab")) Then : .Idx_Tab = CShort(Fila("idx_tab")) : End If
            End With
          Next
          Return Nuevos
        End If
      Else
        Console.WriteLine("El objeto que se recibió no contiene referencia a objeto CLS_DOC_NUM03")
      End If
    Catch ex As Exception
      Dim msg As String = String.Format("CLS_DOC_NUM03.SimpleHelp_FindBy: {0}", ex.Message)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
  End Function

  ''' <summary>
  ''' Maps a zero-based counter to a spreadsheet-style column code. Values 0 to 25 give A to Z;
  ''' larger values give two letters, with the quotient by 26 choosing the first letter from A and
  ''' the remainder choosing the second. Examples: 0 → A, 25 → Z, 26 → AA, 51 → AZ, 52 → BA, 701 →
  ''' ZZ. Above 701 the first character moves past Z.
  ''' </summary>
  Public Shared Function GetLetter(ByVal Counter As Short) As String
    Try
      Dim ContDiv As UShort, ContMod As UShort
      ' Chr(65) is 'A', so Chr(65 + Counter) covers A through Z for this range.
      If Counter >= 0 AndAlso Counter < 26 Then
        Return Chr(65 + Counter)
      Else
        ' Integer division and Mod split the counter. A negative Counter also reaches this branch:
        ' its quotient or remainder is negative, CUShort throws an overflow, and the Catch wraps
        ' the error.
        ContDiv = CUShort(Counter \ 26)
        ContMod = CUShort(Counter Mod 26)
        ' The first letter uses 64 so that a quotient of 1 gives A. For example, Counter 27 gives
        ' quotient 1 and remainder 1, so Chr(65) & Chr(66) = "AB".
        Return Chr(64 + ContDiv) & Chr(65 + ContMod)
      End If
    Catch ex As Exception
      Dim msg As String = String.Format("CLS_DOC_NUM03.GetLetter: {0}", ex.Message)
      Console.WriteLine(msg)
      Throw New Exception(msg)
    End Try
  End Function
End Class
End Namespace
