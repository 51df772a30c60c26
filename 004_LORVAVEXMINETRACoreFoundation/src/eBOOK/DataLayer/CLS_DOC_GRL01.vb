' Loads, saves, deletes and searches rows of the dbDoc_Grl01 table by building SQL text and
' running it through SqlHelper. The constructors fill the fields through GetData, either from an
' id_dato01 query or from a DataRow. Insert and Update run the generated scripts plus a follow-up
' SELECT in one batch. Update also copies part of the row to same-named rows in documents whose
' dbconf_doc.plantillapadre points at this row's document. The shared FindBy functions search by
' example, filtering only on properties that differ from a freshly constructed object, and caught
' failures are printed and rethrown with a prefixed message.
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer
''' <summary>
''' Each instance mirrors one dbDoc_Grl01 row in memory, and nothing reaches the table until Insert,
''' Update or Delete runs. The cve_doc, nombre, tipo_sec, unico, defvalue, DisplayFormat,
''' EnvironmentVariable and function-parameter columns travel through members of the base class.
''' Every other column has a private field below, and each field's initializer is also the value
''' FindBy treats as not set.
''' </summary>
Public Class CLS_DOC_GRL01
    Inherits CLS_BaseTemplateField
    ''' <summary>
    ''' Connection used by the parameterless Insert, Update and Delete and by GetData(Id). Every
    ''' constructor fills it from CONFIG.SystemConnectionString, so objects returned by the FindBy
    ''' overloads that take a connection string still point at the system connection until the
    ''' caller changes it.
    ''' </summary>
    Private m_ConnectionString As String
    ''' <summary>
    ''' Key of the row: Update's first statement, Update's final count and Delete all match on it.
    ''' It stays 0 on a new object, and Insert returns the new identity without storing it here, so
    ''' assign Id_Dato01 from Insert's result before calling Update or Delete on the same instance.
    ''' </summary>
    Private m_id_dato01 As Integer
    ''' <summary>
    ''' Holds the trimmed dato_gen text; a NULL column loads as an empty string because GetData
    ''' reads it through ToString.
    ''' </summary>
    Private m_dato_gen As String = ""
    ''' <summary>
    ''' One-character flag written quoted to f_obs. GetData keeps the default 0 when the column is
    ''' blank or NULL, and FindBy never filters on 0 because it equals this default.
    ''' </summary>
    Private m_f_obs As Char = "0"
    ''' <summary>
    ''' Written unquoted to c_dato; because 0 is the default, FindBy cannot search for rows whose
    ''' c_dato is 0.
    ''' </summary>
    Private m_c_dato As Integer
    ''' <summary>
    ''' Only the first character of the stored o_dato text survives the CChar conversion in GetData.
    ''' </summary>
    Private m_o_dato As Char = "0"
    ''' <summary>
    ''' Kept as Short and widened with CInt when written, so it appears as a plain integer in the
    ''' SQL text; a stored value outside the Short range fails in GetData.
    ''' </summary>
    Private m_coord_x As Short
    ''' <summary>
    ''' Only Update's first statement writes coord_y, so derived documents keep their own position.
    ''' </summary>
    Private m_coord_y As Short
    ''' <summary>
    ''' Defaults to 50. FindBy drops the longitud condition when the example holds 50, so a search
    ''' for exactly 50 is not possible.
    ''' </summary>
    Private m_longitud As Short = 50
    ''' <summary>
    ''' SimpleHelp_FindBy also loads idx_tab, leaving 0 when the column is NULL.
    ''' </summary>
    Private m_idx_tab As Short
    ''' <summary>
    ''' Defaults to 112 and, like longitud, is ignored by FindBy at that value.
    ''' </summary>
    Private m_width As Short = 112
    ''' <summary>
    ''' nom_col changes only on this row; Update does not copy it to derived documents.
    ''' </summary>
    Private m_nom_col As String = ""
    ''' <summary>
    ''' cmp_padre, cmp_filtro and cmp_binding are among the columns Update's second statement copies
    ''' to derived documents.
    ''' </summary>
    Private m_cmp_padre As String = ""
    ''' <summary>
    ''' Loaded trimmed; NULL becomes an empty string, which FindBy also treats as no filter.
    ''' </summary>
    Private m_cmp_filtro As String = ""
    ''' <summary>
    ''' Written unquoted to plantilla and updated only on this row, never on derived documents.
    ''' </summary>
    Private m_plantilla As Integer
    ''' <summary>
    ''' Quoted text in every script; FindBy filters on it only when the trimmed text is non-empty.
    ''' </summary>
    Private m_cmp_binding As String = ""
    ''' <summary>
    ''' Text flag defaulting to No. GetData keeps No for a blank column, and Update copies the value
    ''' to derived documents as LLAVE.
    ''' </summary>
    Private m_llave As String = "No"
    ''' <summary>
    ''' Written unquoted and copied to derived documents as TAB_BNG.
    ''' </summary>
    Private m_tab_bng As Integer
    ''' <summary>
    ''' Text flag defaulting to No; GetData keeps No for a blank column, and Update changes oculto
    ''' only on this row.
    ''' </summary>
    Private m_oculto As String = "No"
    ''' <summary>
    ''' Defaults to Si. Insert writes it, but none of the update scripts sets the column; the
    ''' four-parameter GetUpdateScript instead requires the stored value to be Si before it updates
    ''' the source row.
    ''' </summary>
    Private m_ActualizaChecka As String = "Si"
    ''' <summary>
    ''' Char flag defaulting to 0, copied to derived documents as MULTIPLE and also loaded by
    ''' SimpleHelp_FindBy.
    ''' </summary>
    Private m_multiple As Char = "0"
    ''' <summary>
    ''' Text flag defaulting to No, changed by Update only on this row.
    ''' </summary>
    Private m_sololectura As String = "No"
    ''' <summary>
    ''' Char flag defaulting to 0, changed by Update only on this row.
    ''' </summary>
    Private m_cmpbase As Char = "0"
    ''' <summary>
    ''' Char flag defaulting to 0 and copied to derived documents as REL_DEF.
    ''' </summary>
    Private m_rel_def As Char = "0"
    ''' <summary>
    ''' documentacion, validacionesp and funcionesp are copied to derived documents by every update
    ''' script.
    ''' </summary>
    Private m_documentacion As String = ""
    Private m_validacionesp As String = ""
    Private m_funcionesp As String = ""
    ''' <summary>
    ''' Defaults to No, and GetData keeps No for a blank column; an empty string set by a caller is
    ''' still written, and searched, as an empty string.
    ''' </summary>
    Private m_funcionautomatica As String = "No"
    ''' <summary>
    ''' Written as 1 or 0. GetData loads it with CBool, so a bit column or a numeric 0/1 both
    ''' convert; NULL keeps False.
    ''' </summary>
    Private m_hourtype As Boolean = False
    ''' <summary>
    ''' Every update script writes page_index in its first statement only, so derived documents keep
    ''' their own page.
    ''' </summary>
    Private m_page_index As Integer
    ''' <summary>
    ''' No initializer, so it starts False and is written as 0 until set.
    ''' </summary>
    Private m_multilinea As Boolean
    ''' <summary>
    ''' Short written as a bare number; FindBy filters on it only when nonzero.
    ''' </summary>
    Private m_Field_is_Email As Short

    ''' <summary>
    ''' Creates an unsaved object with every default. The FindBy functions also build one of these
    ''' as the reference that decides which example properties count as filters, so changing an
    ''' initializer or this constructor changes what they search for.
    ''' </summary>
    Public Sub New()
        Me.ConnectionString = CONFIG.SystemConnectionString
        ' Empty DefValue and DisplayFormat are what Insert writes when the caller sets nothing
        ' else.
        Me.m_DefValue = ""
        Me.m_DisplayFormat = ""
    End Sub

    ''' <summary>
    ''' Loads the row with this id_dato01 through the system connection. When no row exists the
    ''' object keeps its defaults and no error is raised, so a still-zero Id_Dato01 is the way to
    ''' detect a miss.
    ''' </summary>
    Public Sub New(ByVal Id_Grl01 As Integer)
        ' ConnectionString has to be assigned before GetData, which queries through it.
        Me.ConnectionString = CONFIG.SystemConnectionString
        Me.m_DefValue = ""
        Me.m_DisplayFormat = ""
        Call GetData(Id_Grl01)
    End Sub

    ''' <summary>
    ''' Fills the object from an already fetched row. The row must contain every column GetData
    ''' reads, so a row from select * on dbDoc_Grl01 works while the narrow projection of
    ''' SimpleHelp_FindBy does not; a Nothing row makes GetData throw.
    ''' </summary>
    Public Sub New(ByVal Row As DataRow)
        Me.ConnectionString = CONFIG.SystemConnectionString
        Me.m_DefValue = ""
        Me.m_DisplayFormat = ""
        Call GetData(Row)
    End Sub

    ''' <summary>
    ''' Can be reassigned after construction to point Insert(), Update() and Delete() at another
    ''' database; the shared FindBy functions never read it.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            ConnectionString = Me.m_ConnectionString
        End Get
        Set(ByVal Value As String)
            Me.m_ConnectionString = Value
        End Set
    End Property
    ''' <summary>
    ''' Assigning this only changes which row Update and Delete target; nothing is reloaded.
    ''' </summary>
    Public Property Id_Dato01() As Integer
        Get
            Id_Dato01 = Me.m_id_dato01
        End Get
        Set(ByVal Value As Integer)
            Me.m_id_dato01 = Value
        End Set
    End Property
    Public Property Dato_Gen() As String
        Get
            Dato_Gen = Me.m_dato_gen
        End Get
        Set(ByVal Value As String)
            Me.m_dato_gen = Value
        End Set
    End Property
    Public Property F_Obs() As Char
        Get
            F_Obs = Me.m_f_obs
        End Get
        Set(ByVal Value As Char)
            Me.m_f_obs = Value
        End Set
    End Property
    Public Property C_Dato() As Integer
        Get
            C_Dato = Me.m_c_dato
        End Get
        Set(ByVal Value As Integer)
            Me.m_c_dato = Value
        End Set
    End Property
    Public Property O_Dato() As Char
        Get
            O_Dato = Me.m_o_dato
        End Get
        Set(ByVal Value As Char)
            Me.m_o_dato = Value
        End Set
    End Property
    Public Property Coord_X() As Short
        Get
            Coord_X = Me.m_coord_x
        End Get
        Set(ByVal Value As Short)
            Me.m_coord_x = Value
        End Set
    End Property
    Public Property Coord_Y() As Short
        Get
            Coord_Y = Me.m_coord_y
        End Get
        Set(ByVal Value As Short)
            Me.m_coord_y = Value
        End Set
    End Property
    Public Property Longitud() As Short
        Get
            Longitud = Me.m_longitud
        End Get
        Set(ByVal Value As Short)
            Me.m_longitud = Value
        End Set
    End Property
    Public Property Idx_Tab() As Short
        Get
            Idx_Tab = Me.m_idx_tab
        End Get
        Set(ByVal Value As Short)
            Me.m_idx_tab = Value
        End Set
    End Property
    Public Property Width() As Short
        Get
            Width = Me.m_width
        End Get
        Set(ByVal Value As Short)
            Me.m_width = Value
        End Set
    End Property
    Public Property Nom_Col() As String
        Get
            Nom_Col = Me.m_nom_col
        End Get
        Set(ByVal Value As String)
            Me.m_nom_col = Value
        End Set
    End Property
    Public Property Cmp_Padre() As String
        Get
            Cmp_Padre = Me.m_cmp_padre
        End Get
        Set(ByVal Value As String)
            Me.m_cmp_padre = Value
        End Set
    End Property
    Public Property Cmp_Filtro() As String
        Get
            Cmp_Filtro = Me.m_cmp_filtro
        End Get
        Set(ByVal Value As String)
            Me.m_cmp_filtro = Value
        End Set
    End Property
    Public Property Plantilla() As Integer
        Get
            Plantilla = Me.m_plantilla
        End Get
        Set(ByVal Value As Integer)
            Me.m_plantilla = Value
        End Set
    End Property
    Public Property Cmp_Binding() As String
        Get
            Cmp_Binding = Me.m_cmp_binding
        End Get
        Set(ByVal Value As String)
            Me.m_cmp_binding = Value
        End Set
    End Property
    ''' <summary>
    ''' FindBy treats No in any letter case, with or without surrounding blanks, as unset.
    ''' </summary>
    Public Property Llave() As String
        Get
            Llave = Me.m_llave
        End Get
        Set(ByVal Value As String)
            Me.m_llave = Value
        End Set
    End Property
    Public Property Tab_Bng() As Integer
        Get
            Tab_Bng = Me.m_tab_bng
        End Get
        Set(ByVal Value As Integer)
            Me.m_tab_bng = Value
        End Set
    End Property
    Public Property Oculto() As String
        Get
            Oculto = Me.m_oculto
        End Get
        Set(ByVal Value As String)
            Me.m_oculto = Value
        End Set
    End Property

    ''' <summary>
    ''' Only GetData and this setter change the in-memory value, and only Insert writes it to the
    ''' table.
    ''' </summary>
    Public Property ActualizaChecka() As String
        Get
            Return Me.m_ActualizaChecka
        End Get
        Set(value As String)
            Me.m_ActualizaChecka = value
        End Set
    End Property

    Public Property Multiple() As Char
        Get
            Multiple = Me.m_multiple
        End Get
        Set(ByVal Value As Char)
            Me.m_multiple = Value
        End Set
    End Property
    Public Property SoloLectura() As String
        Get
            SoloLectura = Me.m_sololectura
        End Get
        Set(ByVal Value As String)
            Me.m_sololectura = Value
        End Set
    End Property
    Public Property CmpBase() As Char
        Get
            CmpBase = Me.m_cmpbase
        End Get
        Set(ByVal Value As Char)
            Me.m_cmpbase = Value
        End Set
    End Property
    Public Property Rel_Def() As Char
        Get
            Rel_Def = Me.m_rel_def
        End Get
        Set(ByVal Value As Char)
            Me.m_rel_def = Value
        End Set
    End Property

    Public Property Documentacion() As String
        Get
            Documentacion = Me.m_documentacion
        End Get
        Set(ByVal Value As String)
            Me.m_documentacion = Value
        End Set
    End Property
    Public Property ValidacionEsp() As String
        Get
            ValidacionEsp = Me.m_validacionesp
        End Get
        Set(ByVal Value As String)
            Me.m_validacionesp = Value
        End Set
    End Property
    Public Property FuncionEsp() As String
        Get
            FuncionEsp = Me.m_funcionesp
        End Get
        Set(ByVal Value As String)
            Me.m_funcionesp = Value
        End Set
    End Property
    Public Property FuncionAutomatica() As String
        Get
            FuncionAutomatica = Me.m_funcionautomatica
        End Get
        Set(ByVal Value As String)
            Me.m_funcionautomatica = Value
        End Set
    End Property
    ''' <summary>
    ''' Every script stores it as 1 or 0; FindBy can only search for True, as hourtype = 1.
    ''' </summary>
    Public Property HourType() As Boolean
        Get
            HourType = Me.m_hourtype
        End Get
        Set(ByVal Value As Boolean)
            Me.m_hourtype = Value
        End Set
    End Property
    ''' <summary>
    ''' Written as 1 or 0 by every script and copied to derived documents as multilinea.
    ''' </summary>
    Public Property Multilinea() As Boolean
        Get
            Return Me.m_multilinea
        End Get
        Set(value As Boolean)
            Me.m_multilinea = value
        End Set
    End Property


    ''' <summary>
    ''' FindBy filters on page_index only when it is nonzero.
    ''' </summary>
    Public Property Page_Index() As Integer
        Get
            Page_Index = Me.m_page_index
        End Get
        Set(ByVal Value As Integer)
            Me.m_page_index = Value
        End Set
    End Property


    ''' <summary>
    ''' Stored as a bare Short in field_is_email and copied to derived documents by every update
    ''' script.
    ''' </summary>
    Public Property Field_is_Email() As Short
        Get
            Field_is_Email = Me.m_Field_is_Email
        End Get
        Set(ByVal Value As Short)
            Me.m_Field_is_Email = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns one INSERT statement ending in a semicolon, so more SQL can follow it in the same
    ''' batch, as Insert does. Insert calls it through Me, so a derived class that overrides it
    ''' changes the inserted row while keeping Insert's identity query.
    ''' </summary>
    Protected Friend Overridable Function GetInsertScript() As String
        Try
            ' The column list and the VALUES list are positional: a new column must go at the same
            ' place in both or values land in the wrong columns. id_dato01 is absent, so its value
            ' comes from the database. Example: a new object contributes 50 for longitud, 112 for
            ' width, 0 for hourtype and multilinea, 'No' for llave and oculto and 'Si' for
            ' ActualizaChecka.
            GetInsertScript = "insert into dbDoc_Grl01 (cve_doc, dato_gen, f_obs, c_dato," & _
            " o_dato, coord_x, coord_y, tipo_sec," & _
            " longitud, idx_tab, width, nom_col, cmp_padre, cmp_filtro," & _
            " plantilla, cmp_binding, llave, tab_bng, oculto, unico," & _
            " multiple, sololectura, cmpbase, rel_def, nombre," & _
            " documentacion, validacionesp, funcionesp, funcionautomatica, defvalue," & _
            " hourtype, multilinea, field_is_email, page_index, EnvironmentVariable, [DisplayFormat], ActualizaChecka, [FunctionInParameters], [FunctionOutParameters]) values (" & _
            m_Cve_Doc & _
            ", '" & ModFunciones.sqlEscape(m_dato_gen) & _
            "', '" & ModFunciones.sqlEscape(m_f_obs) & _
            "', " & m_c_dato & _
            ", '" & ModFunciones.sqlEscape(m_o_dato) & _
            "', " & CInt(m_coord_x) & _
            ", " & CInt(m_coord_y) & _
            ", '" & ModFunciones.sqlEscape(m_Tipo_Sec) & _
            "', " & CInt(m_longitud) & _
            ", " & CInt(m_idx_tab) & _
            ", " & CInt(m_width) & _
            ", '" & ModFunciones.sqlEscape(m_nom_col) & _
            "', '" & ModFunciones.sqlEscape(m_cmp_padre) & _
            "', '" & ModFunciones.sqlEscape(m_cmp_filtro) & _
            "', " & m_plantilla & _
            ", '" & ModFunciones.sqlEscape(m_cmp_binding) & _
            "', '" & ModFunciones.sqlEscape(m_llave) & _
            "', " & m_tab_bng & _
            ", '" & ModFunciones.sqlEscape(m_oculto) & _
            "', '" & ModFunciones.sqlEscape(m_Unico) & _
            "', '" & ModFunciones.sqlEscape(m_multiple) & _
            "', '" & ModFunciones.sqlEscape(m_sololectura) & _
            "', '" & ModFunciones.sqlEscape(m_cmpbase) & _
            "', '" & ModFunciones.sqlEscape(m_rel_def) & _
            "', '" & ModFunciones.sqlEscape(m_Nombre) & _
            "', '" & ModFunciones.sqlEscape(m_documentacion) & _
            "', '" & ModFunciones.sqlEscape(m_validacionesp) & _
            "', '" & ModFunciones.sqlEscape(m_funcionesp) & _
            "', '" & ModFunciones.sqlEscape(m_funcionautomatica) & _
            "', '" & ModFunciones.sqlEscape(Me.m_DefValue) & _
            "', " & IIf(Me.HourType, 1, 0) & _
            ", " & IIf(m_multilinea, 1, 0) & _
            ", " & Me.m_Field_is_Email & _
            ", " & Me.m_page_index & _
            ", " & Me.m_EnvironmentVariable & _
            ", '" & ModFunciones.sqlEscape(Me.m_DisplayFormat) & _
            "', '" & ModFunciones.sqlEscape(Me.m_ActualizaChecka) & _
            "', '" & ModFunciones.sqlEscape(Me.FunctionInParameters) & _
            "', '" & ModFunciones.sqlEscape(Me.FunctionOutParameters) & _
            "'); "
        Catch ex As Exception
            ' The new exception carries only the text CLS_DOC_GRL01.GetInsertScript: followed by
            ' the original message, which is also written to the console.
            Dim txt As String
            txt = String.Format("CLS_DOC_GRL01.GetInsertScript: {0}", ex.Message)
            Console.WriteLine(txt)
            Throw New Exception(txt)
        End Try
    End Function

    Public Function Insert() As Integer
        ' Uses the instance ConnectionString.
        Insert = Insert(ConnectionString)
    End Function

    ''' <summary>
    ''' Runs the INSERT and an identity query in one batch and returns the new id_dato01; the object
    ''' itself keeps its old Id_Dato01.
    ''' </summary>
    Public Function Insert(ByVal ConnString As String) As Integer
        Try
            Dim obj As Object
            Dim strsql As String
            ' The executed text is the INSERT, ending in '); ', followed by select @@identity as
            ' Id;. The INSERT returns no rows, so the only result set is the @@identity value read
            ' right after it.
            strsql = String.Format("{0} select @@identity as Id;", Me.GetInsertScript)
            obj = SqlHelper.ExecuteScalar(strsql, ConnString)
            ' CInt narrows the numeric identity value to Integer.
            Insert = CInt(obj)
        Catch ex As Exception
            Dim txt As String
            ' A failure inside GetInsertScript arrives already prefixed, so the message reads
            ' CLS_DOC_GRL01.Insert: CLS_DOC_GRL01.GetInsertScript: followed by the cause.
            txt = String.Format("CLS_DOC_GRL01.Insert: {0}", ex.Message)
            Console.WriteLine(txt)
            Throw New Exception(txt)
        End Try
    End Function
    ''' <summary>
    ''' Builds two statements for one batch. The first rewrites this row, found by id_dato01, with
    ''' every column except ActualizaChecka. The second copies a subset of columns to rows with the
    ''' same nombre and tipo_sec in documents whose dbconf_doc.plantillapadre is this row's cve_doc.
    ''' Unlike the other overloads it writes EnvironmentVariable and does not copy DEFVALUE to
    ''' derived rows.
    ''' </summary>
    Public Function GetUpdateScript() As String
        ' The text is only assembled here; nothing touches the database until a caller runs it, as
        ' Update does.
        Try
            ' The statements must stay in this order: the second finds the parent document by
            ' reading cve_doc back from this row, which by then already holds m_Cve_Doc. The
            ' columns coord_x, coord_y, idx_tab, width, page_index, nom_col, plantilla, oculto,
            ' sololectura, cmpbase, f_obs, defvalue, DisplayFormat and EnvironmentVariable change
            ' only on this row. Derived rows are matched by this object's current Nombre and
            ' Tipo_Sec, so after a rename only rows that already carry the new name are touched.
            GetUpdateScript = "update dbDoc_Grl01 set cve_doc = " & m_Cve_Doc & _
                    ", dato_gen = '" & ModFunciones.sqlEscape(m_dato_gen) & _
                    "', f_obs = '" & ModFunciones.sqlEscape(m_f_obs) & _
                    "', c_dato = " & m_c_dato & _
                    ", o_dato = '" & ModFunciones.sqlEscape(m_o_dato) & _
                    "', coord_x = " & CInt(m_coord_x) & _
                    ", coord_y = " & CInt(m_coord_y) & _
                    ", tipo_sec = '" & ModFunciones.sqlEscape(m_Tipo_Sec) & _
                    "', longitud = " & CInt(m_longitud) & _
                    ", idx_tab = " & CInt(m_idx_tab) & _
                    ", width = " & CInt(m_width) & _
                    ", nom_col = '" & ModFunciones.sqlEscape(m_nom_col) & _
                    "', cmp_padre = '" & ModFunciones.sqlEscape(m_cmp_padre) & _
                    "', cmp_filtro = '" & ModFunciones.sqlEscape(m_cmp_filtro) & _
                    "', plantilla = " & m_plantilla & _
                    ", cmp_binding = '" & ModFunciones.sqlEscape(m_cmp_binding) & _
                    "', llave = '" & ModFunciones.sqlEscape(m_llave) & _
                    "', tab_bng = " & m_tab_bng & _
                    ", oculto = '" & ModFunciones.sqlEscape(m_oculto) & _
                    "', unico = '" & ModFunciones.sqlEscape(m_Unico) & _
                    "', multiple = '" & ModFunciones.sqlEscape(m_multiple) & _
                    "', sololectura = '" & ModFunciones.sqlEscape(m_sololectura) & _
                    "', cmpbase = '" & ModFunciones.sqlEscape(m_cmpbase) & _
                    "', rel_def = '" & ModFunciones.sqlEscape(m_rel_def) & _
                    "', nombre = '" & ModFunciones.sqlEscape(m_Nombre) & _
                    "', documentacion = '" & ModFunciones.sqlEscape(m_documentacion) & _
                    "', validacionesp = '" & ModFunciones.sqlEscape(m_validacionesp) & _
                    "', funcionesp = '" & ModFunciones.sqlEscape(m_funcionesp) & _
                    "', funcionautomatica = '" & ModFunciones.sqlEscape(m_funcionautomatica) & _
                    "', defvalue = '" & ModFunciones.sqlEscape(Me.m_DefValue) & _
                    "', hourtype = " & IIf(m_hourtype, 1, 0) & _
                    ", multilinea = " & IIf(m_multilinea, 1, 0) & _
                    ", field_is_email = " & m_Field_is_Email & _
                    ", page_index = " & m_page_index & _
                    ", EnvironmentVariable = " & m_EnvironmentVariable & _
                    ", [DisplayFormat] = '" & ModFunciones.sqlEscape(Me.m_DisplayFormat) & _
                    "', [FunctionInParameters] = '" & ModFunciones.sqlEscape(Me.FunctionInParameters) & _
                    "', [FunctionOutParameters] = '" & ModFunciones.sqlEscape(Me.FunctionOutParameters) & _
                    "' where id_dato01 = " & m_id_dato01 & "; " & vbCrLf & _
                    "update dbdoc_grl01 SET DATO_GEN = '" & ModFunciones.sqlEscape(Me.m_dato_gen) & _
                    "', LONGITUD = " & m_longitud & _
                    ", O_DATO='" & ModFunciones.sqlEscape(m_o_dato) & _
                    "', C_DATO = " & m_c_dato & _
                    ", CMP_PADRE = '" & ModFunciones.sqlEscape(Me.m_cmp_padre) & _
                    "', CMP_FILTRO = '" & ModFunciones.sqlEscape(Me.m_cmp_filtro) & _
                    "', CMP_BINDING = '" & ModFunciones.sqlEscape(Me.m_cmp_binding) & _
                    "', LLAVE = '" & ModFunciones.sqlEscape(Me.m_llave) & _
                    "', TAB_BNG = " & Me.m_tab_bng & _
                    ", UNICO = '" & ModFunciones.sqlEscape(Me.m_Unico) & _
                    "', MULTIPLE = '" & ModFunciones.sqlEscape(Me.m_multiple) & _
                    "', REL_DEF = '" & ModFunciones.sqlEscape(Me.m_rel_def) & _
                    "', DOCUMENTACION = '" & ModFunciones.sqlEscape(Me.m_documentacion) & _
                    "', VALIDACIONESP = '" & ModFunciones.sqlEscape(Me.m_validacionesp) & _
                    "', FUNCIONESP = '" & ModFunciones.sqlEscape(Me.m_funcionesp) & _
                    "', FUNCIONAUTOMATICA = '" & ModFunciones.sqlEscape(Me.m_funcionautomatica) & _
                    "', HOURTYPE = " & IIf(m_hourtype, 1, 0) & _
                    ", multilinea = " & IIf(m_multilinea, 1, 0) & _
                    ", field_is_email = " & m_Field_is_Email & _
                    ", [FunctionInParameters] = '" & ModFunciones.sqlEscape(Me.FunctionInParameters) & _
                    "', [FunctionOutParameters] = '" & ModFunciones.sqlEscape(Me.FunctionOutParameters) & _
                    "' where nombre = '" & ModFunciones.sqlEscape(Me.m_Nombre) & _
                    "' and tipo_sec = '" & ModFunciones.sqlEscape(Me.m_Tipo_Sec) & _
                    "' and cve_doc in (select cve_doc from dbconf_doc where plantillapadre = (select cve_doc from dbDOC_GRL01 " & _
                    "WHERE ID_DATO01 = " & Me.m_id_dato01 & ")) ; " & vbCrLf
        Catch ex As Exception
            ' The same prefix is used by all three GetUpdateScript overloads, so the console text
            ' does not tell which one failed.
            Dim txt As String
            txt = String.Format("CLS_DOC_GRL01.GetUpdateScript: {0}", ex.Message)
            Console.WriteLine(txt)
            Throw New Exception(txt)
        End Try
    End Function
    ''' <summary>
    ''' Same pair of statements, but the source rows are located by TemplateId as cve_doc,
    ''' SectionType and FieldName instead of id_dato01, so a caller can target a row without knowing
    ''' its id. The first statement skips EnvironmentVariable and ActualizaChecka; the second copies
    ''' the same subset as the parameterless overload plus DEFVALUE.
    ''' </summary>
    Public Function GetUpdateScript(ByVal TemplateId As Integer, ByVal SectionType As String, ByVal FieldName As String) As String
        ' Propagation depends on what the first statement left behind, because the inner lookup
        ' searches again for cve_doc = TemplateId with the given section and name. Example:
        ' TemplateId 5, FieldName A and an object whose Nombre is B: the first statement renames A
        ' to B, the lookup then finds no row named A and yields NULL, and no derived row changes.
        Try
            ' If several rows still match TemplateId, SectionType and FieldName, the scalar
            ' subquery returns more than one value and SQL Server rejects the second statement.
            GetUpdateScript = "update dbDoc_Grl01 set cve_doc = " & m_Cve_Doc & _
                    ", dato_gen = '" & ModFunciones.sqlEscape(m_dato_gen) & _
                    "', f_obs = '" & ModFunciones.sqlEscape(m_f_obs) & _
                    "', c_dato = " & m_c_dato & _
                    ", o_dato = '" & ModFunciones.sqlEscape(m_o_dato) & _
                    "', coord_x = " & CInt(m_coord_x) & _
                    ", coord_y = " & CInt(m_coord_y) & _
                    ", tipo_sec = '" & ModFunciones.sqlEscape(m_Tipo_Sec) & _
                    "', longitud = " & CInt(m_longitud) & _
                    ", idx_tab = " & CInt(m_idx_tab) & _
                    ", width = " & CInt(m_width) & _
                    ", nom_col = '" & ModFunciones.sqlEscape(m_nom_col) & _
                    "', cmp_padre = '" & ModFunciones.sqlEscape(m_cmp_padre) & _
                    "', cmp_filtro = '" & ModFunciones.sqlEscape(m_cmp_filtro) & _
                    "', plantilla = " & m_plantilla & _
                    ", cmp_binding = '" & ModFunciones.sqlEscape(m_cmp_binding) & _
                    "', llave = '" & ModFunciones.sqlEscape(m_llave) & _
                    "', tab_bng = " & m_tab_bng & _
                    ", oculto = '" & ModFunciones.sqlEscape(m_oculto) & _
                    "', unico = '" & ModFunciones.sqlEscape(m_Unico) & _
                    "', multiple = '" & ModFunciones.sqlEscape(m_multiple) & _
                    "', sololectura = '" & ModFunciones.sqlEscape(m_sololectura) & _
                    "', cmpbase = '" & ModFunciones.sqlEscape(m_cmpbase) & _
                    "', rel_def = '" & ModFunciones.sqlEscape(m_rel_def) & _
                    "', nombre = '" & ModFunciones.sqlEscape(m_Nombre) & _
                    "', documentacion = '" & ModFunciones.sqlEscape(m_documentacion) & _
                    "', validacionesp = '" & ModFunciones.sqlEscape(m_validacionesp) & _
                    "', funcionesp = '" & ModFunciones.sqlEscape(m_funcionesp) & _
                    "', funcionautomatica = '" & ModFunciones.sqlEscape(m_funcionautomatica) & _
                    "', defvalue = '" & ModFunciones.sqlEscape(Me.m_DefValue) & _
                    "', hourtype = " & IIf(m_hourtype, 1, 0) & _
                    ", multilinea = " & IIf(m_multilinea, 1, 0) & _
                    ", field_is_email = " & m_Field_is_Email & _
                    ", page_index = " & m_page_index & _
                    ", [DisplayFormat] = '" & ModFunciones.sqlEscape(Me.m_DisplayFormat) & _
                    "', [FunctionInParameters] = '" & ModFunciones.sqlEscape(Me.FunctionInParameters) & _
                    "', [FunctionOutParameters] = '" & ModFunciones.sqlEscape(Me.FunctionOutParameters) & _
                    "' where cve_doc = " & TemplateId & _
                    " and tipo_sec = '" & ModFunciones.sqlEscape(SectionType) & _
                    "' and nombre = '" & ModFunciones.sqlEscape(FieldName) & "'; " & vbCrLf & _
                    "update dbdoc_grl01 SET DATO_GEN = '" & ModFunciones.sqlEscape(Me.m_dato_gen) & _
                    "', LONGITUD = " & m_longitud & _
                    ", O_DATO='" & ModFunciones.sqlEscape(m_o_dato) & _
                    "', C_DATO = " & m_c_dato & _
                    ", CMP_PADRE = '" & ModFunciones.sqlEscape(Me.m_cmp_padre) & _
                    "', CMP_FILTRO = '" & ModFunciones.sqlEscape(Me.m_cmp_filtro) & _
                    "', CMP_BINDING = '" & ModFunciones.sqlEscape(Me.m_cmp_binding) & _
                    "', LLAVE = '" & ModFunciones.sqlEscape(Me.m_llave) & _
                    "', TAB_BNG = " & Me.m_tab_bng & _
                    ", UNICO = '" & ModFunciones.sqlEscape(Me.m_Unico) & _
                    "', MULTIPLE = '" & ModFunciones.sqlEscape(Me.m_multiple) & _
                    "', REL_DEF = '" & ModFunciones.sqlEscape(Me.m_rel_def) & _
                    "', DOCUMENTACION = '" & ModFunciones.sqlEscape(Me.m_documentacion) & _
                    "', VALIDACIONESP = '" & ModFunciones.sqlEscape(Me.m_validacionesp) & _
                    "', FUNCIONESP = '" & ModFunciones.sqlEscape(Me.m_funcionesp) & _
                    "', FUNCIONAUTOMATICA = '" & ModFunciones.sqlEscape(Me.m_funcionautomatica) & _
                    "', DEFVALUE = '" & ModFunciones.sqlEscape(Me.m_DefValue) & _
                    "', HOURTYPE = " & IIf(m_hourtype, 1, 0) & _
                    ", multilinea = " & IIf(m_multilinea, 1, 0) & _
                    ", field_is_email = " & m_Field_is_Email & _
                    ", [FunctionInParameters] = '" & ModFunciones.sqlEscape(Me.FunctionInParameters) & _
                    "', [FunctionOutParameters] = '" & ModFunciones.sqlEscape(Me.FunctionOutParameters) & _
                    "' where nombre = '" & ModFunciones.sqlEscape(Me.m_Nombre) & _
                    "' and tipo_sec = '" & ModFunciones.sqlEscape(Me.m_Tipo_Sec) & _
                    "' and cve_doc in (select cve_doc from dbconf_doc where plantillapadre = (select cve_doc from dbDOC_GRL01 " & _
                    "WHERE cve_doc = " & TemplateId & _
                    " and tipo_sec = '" & ModFunciones.sqlEscape(SectionType) & _
                    "' and nombre = '" & ModFunciones.sqlEscape(FieldName) & _
                    "')) ; " & vbCrLf
        Catch ex As Exception
            Dim txt As String
            txt = String.Format("CLS_DOC_GRL01.GetUpdateScript: {0}", ex.Message)
            Console.WriteLine(txt)
            Throw New Exception(txt)
        End Try
    End Function
    ''' <summary>
    ''' Same as the three-argument overload with ActualizaChecka='Si' added to the first statement's
    ''' filter and to the lookup of the source row. A source row whose stored flag is anything else
    ''' is left unchanged, and because the lookup then finds nothing, no derived row changes either;
    ''' derived rows themselves are not filtered on the flag.
    ''' </summary>
    Public Function GetUpdateScript(ByVal TemplateId As Integer, ByVal SectionType As String, ByVal FieldName As String, ByVal byCheckaModule As Boolean) As String
        ' The flag is compared as stored text against the literal Si; this object's own
        ' ActualizaChecka value plays no part in either filter.
        Try
            ' Example: for TemplateId 5, SectionType D and FieldName X the first filter ends where
            ' cve_doc = 5 and tipo_sec = 'D' and nombre = 'X' AND ActualizaChecka='Si' ; and the
            ' lookup ends with the same condition inside its closing parentheses.
            GetUpdateScript = "update dbDoc_Grl01 set cve_doc = " & m_Cve_Doc & _
                    ", dato_gen = '" & ModFunciones.sqlEscape(m_dato_gen) & _
                    "', f_obs = '" & ModFunciones.sqlEscape(m_f_obs) & _
                    "', c_dato = " & m_c_dato & _
                    ", o_dato = '" & ModFunciones.sqlEscape(m_o_dato) & _
                    "', coord_x = " & CInt(m_coord_x) & _
                    ", coord_y = " & CInt(m_coord_y) & _
                    ", tipo_sec = '" & ModFunciones.sqlEscape(m_Tipo_Sec) & _
                    "', longitud = " & CInt(m_longitud) & _
                    ", idx_tab = " & CInt(m_idx_tab) & _
                    ", width = " & CInt(m_width) & _
                    ", nom_col = '" & ModFunciones.sqlEscape(m_nom_col) & _
                    "', cmp_padre = '" & ModFunciones.sqlEscape(m_cmp_padre) & _
                    "', cmp_filtro = '" & ModFunciones.sqlEscape(m_cmp_filtro) & _
                    "', plantilla = " & m_plantilla & _
                    ", cmp_binding = '" & ModFunciones.sqlEscape(m_cmp_binding) & _
                    "', llave = '" & ModFunciones.sqlEscape(m_llave) & _
                    "', tab_bng = " & m_tab_bng & _
                    ", oculto = '" & ModFunciones.sqlEscape(m_oculto) & _
                    "', unico = '" & ModFunciones.sqlEscape(m_Unico) & _
                    "', multiple = '" & ModFunciones.sqlEscape(m_multiple) & _
                    "', sololectura = '" & ModFunciones.sqlEscape(m_sololectura) & _
                    "', cmpbase = '" & ModFunciones.sqlEscape(m_cmpbase) & _
                    "', rel_def = '" & ModFunciones.sqlEscape(m_rel_def) & _
                    "', nombre = '" & ModFunciones.sqlEscape(m_Nombre) & _
                    "', documentacion = '" & ModFunciones.sqlEscape(m_documentacion) & _
                    "', validacionesp = '" & ModFunciones.sqlEscape(m_validacionesp) & _
                    "', funcionesp = '" & ModFunciones.sqlEscape(m_funcionesp) & _
                    "', funcionautomatica = '" & ModFunciones.sqlEscape(m_funcionautomatica) & _
                    "', defvalue = '" & ModFunciones.sqlEscape(Me.m_DefValue) & _
                    "', hourtype = " & IIf(m_hourtype, 1, 0) & _
                    ", multilinea = " & IIf(m_multilinea, 1, 0) & _
                    ", field_is_email = " & m_Field_is_Email & _
                    ", page_index = " & m_page_index & _
                    ", [DisplayFormat] = '" & ModFunciones.sqlEscape(Me.m_DisplayFormat) & _
                    "', [FunctionInParameters] = '" & ModFunciones.sqlEscape(Me.FunctionInParameters) & _
                    "', [FunctionOutParameters] = '" & ModFunciones.sqlEscape(Me.FunctionOutParameters) & _
                    "' where cve_doc = " & TemplateId & _
                    " and tipo_sec = '" & ModFunciones.sqlEscape(SectionType) & _
                    "' and nombre = '" & ModFunciones.sqlEscape(FieldName) & "'" & _
                    " AND ActualizaChecka='Si' " & "; " & vbCrLf & _
                    "update dbdoc_grl01 SET DATO_GEN = '" & ModFunciones.sqlEscape(Me.m_dato_gen) & _
                    "', LONGITUD = " & m_longitud & _
                    ", O_DATO='" & ModFunciones.sqlEscape(m_o_dato) & _
                    "', C_DATO = " & m_c_dato & _
                    ", CMP_PADRE = '" & ModFunciones.sqlEscape(Me.m_cmp_padre) & _
                    "', CMP_FILTRO = '" & ModFunciones.sqlEscape(Me.m_cmp_filtro) & _
                    "', CMP_BINDING = '" & ModFunciones.sqlEscape(Me.m_cmp_binding) & _
                    "', LLAVE = '" & ModFunciones.sqlEscape(Me.m_llave) & _
                    "', TAB_BNG = " & Me.m_tab_bng & _
                    ", UNICO = '" & ModFunciones.sqlEscape(Me.m_Unico) & _
                    "', MULTIPLE = '" & ModFunciones.sqlEscape(Me.m_multiple) & _
                    "', REL_DEF = '" & ModFunciones.sqlEscape(Me.m_rel_def) & _
                    "', DOCUMENTACION = '" & ModFunciones.sqlEscape(Me.m_documentacion) & _
                    "', VALIDACIONESP = '" & ModFunciones.sqlEscape(Me.m_validacionesp) & _
                    "', FUNCIONESP = '" & ModFunciones.sqlEscape(Me.m_funcionesp) & _
                    "', FUNCIONAUTOMATICA = '" & ModFunciones.sqlEscape(Me.m_funcionautomatica) & _
                    "', DEFVALUE = '" & ModFunciones.sqlEscape(Me.m_DefValue) & _
                    "', HOURTYPE = " & IIf(m_hourtype, 1, 0) & _
                    ", multilinea = " & IIf(m_multilinea, 1, 0) & _
                    ", field_is_email = " & m_Field_is_Email & _
                    ", [FunctionInParameters] = '" & ModFunciones.sqlEscape(Me.FunctionInParameters) & _
                    "', [FunctionOutParameters] = '" & ModFunciones.sqlEscape(Me.FunctionOutParameters) & _
                    "' where nombre = '" & ModFunciones.sqlEscape(Me.m_Nombre) & _
                    "' and tipo_sec = '" & ModFunciones.sqlEscape(Me.m_Tipo_Sec) & _
                    "' and cve_doc in (select cve_doc from dbconf_doc where plantillapadre = (select cve_doc from dbDOC_GRL01 " & _
                    "WHERE cve_doc = " & TemplateId & _
                    " and tipo_sec = '" & ModFunciones.sqlEscape(SectionType) & _
                    "' and nombre = '" & ModFunciones.sqlEscape(FieldName) & _
                    "'" & " AND ActualizaChecka='Si' " & ")) ; " & vbCrLf
        Catch ex As Exception
            Dim txt As String
            txt = String.Format("CLS_DOC_GRL01.GetUpdateScript: {0}", ex.Message)
            Console.WriteLine(txt)
            Throw New Exception(txt)
        End Try
    End Function
    ''' <summary>
    ''' Uses the instance ConnectionString and always the parameterless script, so both the row and
    ''' its propagation are located by id_dato01.
    ''' </summary>
    Public Function Update() As Integer
        Update = Update(ConnectionString)
    End Function

    ''' <summary>
    ''' Runs both UPDATE statements and a count in one batch. Returns how many rows carry this
    ''' id_dato01 after the update, so 0 for a never-saved object whose id is still 0; the count
    ''' confirms the row exists, not that any value changed.
    ''' </summary>
    Public Function Update(ByVal ConnString As String) As Integer
        Try
            Dim txt As String
            ' The row itself is counted: @@rowcount would only report the derived templates' update.
            txt = GetUpdateScript() & "select count(*) as Modificados from dbDoc_Grl01 where id_dato01 = " & m_id_dato01 & ";"
            ' The final SELECT is the only statement in the batch that returns rows, so the scalar
            ' is its count.
            Update = CType(SqlHelper.ExecuteScalar(txt, ConnString), Integer)
        Catch ex As Exception
            Dim txt As String
            txt = String.Format("CLS_DOC_GRL01.Update: {0}", ex.Message)
            Console.WriteLine(txt)
            Throw New Exception(txt)
        End Try
    End Function
    ''' <summary>
    ''' Removes only the row with this id_dato01, through the instance ConnectionString; rows in
    ''' derived documents stay. Unlike Insert and Update there is no overload taking a connection
    ''' string. Returns the number of rows deleted, 0 when the id matched nothing.
    ''' </summary>
    Public Function Delete() As Integer
        Try
            Dim txt As String
            ' Example: for id 42 the batch is delete dbDoc_Grl01 where id_dato01 = 42; select
            ' @@rowcount as borrados;. The select has to follow the delete directly, because
            ' @@rowcount reports only the statement just before it.
            txt = String.Format("delete dbDoc_Grl01 where id_dato01 = {0}; " & _
                    "select @@rowcount as borrados;", m_id_dato01)
            Delete = CType(SqlHelper.ExecuteScalar(txt, ConnectionString), Integer)
        Catch ex As Exception
            Dim txt As String
            txt = String.Format("CLS_DOC_GRL01.Delete: {0}", ex.Message)
            Console.WriteLine(txt)
            Throw New Exception(txt)
        End Try
    End Function


    ''' <summary>
    ''' Fetches the row through the instance ConnectionString and hands it to the DataRow overload;
    ''' a missing id leaves the object untouched rather than raising.
    ''' </summary>
    Private Sub GetData(ByVal Id_Dato01 As Integer)
        Try
            Dim strsql As String
            Dim Dt As DataTable
            ' select * is needed because the DataRow overload reads every mapped column by name.
            strsql = "select * from dbDoc_Grl01 where id_dato01 = " & Id_Dato01
            Dt = SqlHelper.ExecuteDatatable(strsql, ConnectionString)
            ' A Nothing table and an empty one both count as not found; when several rows come
            ' back only the first is used.
            If Not Dt Is Nothing AndAlso Dt.Rows.Count > 0 Then
                GetData(Dt.Rows(0))
            End If
        Catch ex As Exception
            Dim txt As String
            ' Errors from the DataRow overload arrive already prefixed, so the console shows
            ' CLS_DOC_GRL01.GetData: twice before the cause.
            txt = String.Format("CLS_DOC_GRL01.GetData: {0}", ex.Message)
            Console.WriteLine(txt)
            Throw New Exception(txt)
        End Try
    End Sub
    ''' <summary>
    ''' Copies each column into its field using three patterns. Numeric and boolean columns are
    ''' copied only when not DBNull, so NULL leaves the current value. Flag columns are copied only
    ''' when their trimmed text is non-empty, so NULL or blank keeps defaults such as 0, No or Si.
    ''' Plain text columns are always copied trimmed, with NULL becoming an empty string.
    ''' </summary>
    Private Sub GetData(ByVal Row As DataRow)
        Try

            ' A Nothing row goes to the Else branch, whose exception the Catch below wraps again
            ' with the method prefix.
            If Not Row Is Nothing Then
                ' Every column name read below must exist in the row's table, otherwise the
                ' indexer throws and the load stops; fields already assigned before that point
                ' keep their new values.
                If Not IsDBNull(Row("id_dato01")) Then
                    m_id_dato01 = CInt(Row("id_dato01"))
                End If
                If Not IsDBNull(Row("cve_doc")) Then
                    m_Cve_Doc = CInt(Row("cve_doc"))
                End If
                ' ToString on DBNull yields an empty string, so dato_gen never becomes Nothing
                ' here.
                m_dato_gen = CStr(Row("dato_gen").ToString.Trim)
                If Row("f_obs").ToString.Trim <> "" Then
                    ' CChar keeps the first character of the trimmed text: a stored ' 1x' trims to
                    ' '1x' and loads as '1'.
                    m_f_obs = CChar(Row("f_obs").ToString.Trim)
                End If
                If Not IsDBNull(Row("c_dato")) Then
                    m_c_dato = CInt(Row("c_dato"))
                End If
                If Row("o_dato").ToString.Trim <> "" Then
                    m_o_dato = CChar(Row("o_dato").ToString.Trim)
                End If
                If Not IsDBNull(Row("coord_x")) Then
                    ' CShort throws an overflow for a stored number outside -32768 to 32767, which
                    ' the Catch turns into the wrapped GetData error.
                    m_coord_x = CShort(Row("coord_x"))
                End If
                If Not IsDBNull(Row("coord_y")) Then
                    m_coord_y = CShort(Row("coord_y"))
                End If
                ' tipo_sec is always converted, even when blank, unlike f_obs and o_dato, which
                ' keep their defaults in that case.
                m_Tipo_Sec = CChar(Row("tipo_sec").ToString.Trim)
                If Not IsDBNull(Row("longitud")) Then
                    ' A NULL longitud keeps whatever the field held, 50 on a fresh object.
                    m_longitud = CShort(Row("longitud"))
                End If
                If Not IsDBNull(Row("idx_tab")) Then
                    m_idx_tab = CShort(Row("idx_tab"))
                End If
                If Not IsDBNull(Row("width")) Then
                    ' A NULL width keeps 112 on a fresh object.
                    m_width = CShort(Row("width"))
                End If
                ' nom_col, cmp_padre and cmp_filtro are always overwritten; NULL in the table
                ' becomes an empty string.
                m_nom_col = CStr(Row("nom_col").ToString.Trim)
                m_cmp_padre = CStr(Row("cmp_padre").ToString.Trim)
                m_cmp_filtro = CStr(Row("cmp_filtro").ToString.Trim)
                If Not IsDBNull(Row("plantilla")) Then
                    m_plantilla = CInt(Row("plantilla"))
                End If

                m_cmp_binding = CStr(Row("cmp_binding").ToString.Trim)
                ' A blank or NULL llave keeps the default No instead of an empty string, so a
                ' later Insert or Update writes No back for such a row.
                If Row("llave").ToString.Trim <> "" Then
                    m_llave = CStr(Row("llave").ToString.Trim)
                End If
                If Not IsDBNull(Row("tab_bng")) Then
                    m_tab_bng = CInt(Row("tab_bng"))
                End If
                If Row("oculto").ToString.Trim <> "" Then
                    m_oculto = CStr(Row("oculto").ToString.Trim)
                End If
                If Row("ActualizaChecka").ToString.Trim <> "" Then
                    ' A blank ActualizaChecka loads as Si, the value the four-parameter
                    ' GetUpdateScript looks for.
                    m_ActualizaChecka = CStr(Row("ActualizaChecka").ToString.Trim)
                End If

                If Row("unico").ToString.Trim <> "" Then
                    ' unico goes through the same first-character conversion as the other flags,
                    ' into a member of the base class.
                    m_Unico = CChar(Row("unico").ToString.Trim)
                End If
                If Row("multiple").ToString.Trim <> "" Then
                    m_multiple = CChar(Row("multiple").ToString.Trim)
                End If
                If Row("sololectura").ToString.Trim <> "" Then
                    ' sololectura, like llave, keeps No when blank.
                    m_sololectura = CStr(Row("sololectura").ToString.Trim)
                End If

                If Row("cmpbase").ToString.Trim <> "" Then
                    m_cmpbase = CChar(Row("cmpbase").ToString.Trim)
                End If
                If Row("rel_def").ToString.Trim <> "" Then
                    m_rel_def = CChar(Row("rel_def").ToString.Trim)
                End If
                ' nombre, documentacion, validacionesp and funcionesp are always replaced by their
                ' trimmed text.
                m_Nombre = CStr(Row("nombre").ToString.Trim)
                m_documentacion = CStr(Row("documentacion").ToString.Trim)
                m_validacionesp = CStr(Row("validacionesp").ToString.Trim)
                m_funcionesp = CStr(Row("funcionesp").ToString.Trim)
                If Row("funcionautomatica").ToString.Trim <> "" Then
                    m_funcionautomatica = CStr(Row("funcionautomatica").ToString.Trim)
                End If
                ' defvalue is always replaced, so a NULL column loads as an empty string.
                m_DefValue = CStr(Row("defvalue").ToString.Trim)
                If Not IsDBNull(Row("hourtype")) Then
                    ' CBool turns a bit column's Boolean or any nonzero number into True; NULL
                    ' keeps the current value.
                    m_hourtype = CBool(Row("hourtype"))
                End If
                If Not IsDBNull(Row("multilinea")) Then
                    m_multilinea = CBool(Row("multilinea"))
                End If
                If Not IsDBNull(Row("field_is_email")) Then
                    ' field_is_email goes through CShort and shares its range limit.
                    m_Field_is_Email = CShort(Row("field_is_email"))
                End If

                If Not IsDBNull(Row("page_index")) Then
                    ' page_index and EnvironmentVariable are integers copied only when present.
                    m_page_index = CInt(Row("page_index"))
                End If

                If Not IsDBNull(Row("EnvironmentVariable")) Then
                    m_EnvironmentVariable = CInt(Row("EnvironmentVariable"))
                End If

                ' DisplayFormat, FunctionInParameters and FunctionOutParameters are always
                ' replaced by trimmed text, the last two through their properties.
                m_DisplayFormat = CStr(Row("DisplayFormat").ToString.Trim)

                Me.FunctionInParameters = CStr(Row("FunctionInParameters").ToString.Trim)
                Me.FunctionOutParameters = CStr(Row("FunctionOutParameters").ToString.Trim)
            Else
                ' Message raised for a Nothing row; callers see it behind the
                ' CLS_DOC_GRL01.GetData: prefix.
                Throw New Exception("No recibí los parámetros necesarios para inicializar el campo.")
            End If
        Catch ex As Exception
            Dim txt As String
            txt = String.Format("CLS_DOC_GRL01.GetData: {0}", ex.Message)
            Console.WriteLine(txt)
            Throw New Exception(txt)
        End Try
    End Sub
    
    ''' <summary>
    ''' Query by example against the system connection. A property joins the filter only when it
    ''' differs from the same property of a new CLS_DOC_GRL01, and all chosen conditions are joined
    ''' with and. As a result, a default value (c_dato 0, longitud 50, width 112, llave No, f_obs 0,
    ''' HourType False and so on) cannot be searched for. An unchanged example returns every row, no
    ''' match returns Nothing rather than an empty array, and a Nothing example prints a message and
    ''' also returns Nothing.
    ''' </summary>
    Public Shared Function FindBy(ByVal Dato As CLS_DOC_GRL01) As CLS_DOC_GRL01()
        Dim strsql As String
        Dim dt As DataTable
        Dim col() As CLS_DOC_GRL01
        ' Where collects conditions without the where keyword; each block checks whether it is
        ' still empty to choose between a bare condition and one prefixed with and.
        Dim Where As String = ""
        Dim def As CLS_DOC_GRL01
        ' Nothing is the result on every path that finds no rows.
        FindBy = Nothing
        Try
            ' A Nothing example is not treated as an error: the message goes to the console and
            ' the function returns without throwing.
            If Not Dato Is Nothing Then
                ' Example: an example with only C_Dato = 3 and Llave = 'Si' set yields where
                ' c_dato = 3 and llave = 'Si'; conditions always follow the fixed order of the
                ' blocks below, not the order the caller set them.
                def = New CLS_DOC_GRL01
                'Se construye la condición de busqueda segun los valores del parámetro Dato
                If Dato.C_Dato <> def.C_Dato Then
                    ' Numeric values are inlined without quotes, and a c_dato of 0 is never
                    ' searched because it matches the default.
                    If Where.Trim = String.Empty Then
                        Where &= "c_dato = " & Dato.C_Dato
                    Else
                        Where &= " and c_dato = " & Dato.C_Dato
                    End If
                End If
                ' Text blocks trim and uppercase both sides only to decide whether to filter; the
                ' condition itself uses the caller's untrimmed text with plain SQL equality.
                ' Example: Cmp_Binding ' abc ' is non-empty after trimming, so the query asks for
                ' cmp_binding = ' abc ' with its blanks, and whether letter case matters then
                ' rests on the database collation.
                If Dato.Cmp_Binding.Trim.ToUpper <> def.Cmp_Binding.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "cmp_binding = '" & ModFunciones.sqlEscape(Dato.Cmp_Binding) & "'"
                    Else
                        Where &= " and cmp_binding = '" & ModFunciones.sqlEscape(Dato.Cmp_Binding) & "'"
                    End If
                End If
                ' A text property set to Nothing would make the Trim call throw, which reaches the
                ' caller as a wrapped FindBy error.
                If Dato.Cmp_Filtro.Trim.ToUpper <> def.Cmp_Filtro.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "cmp_filtro = '" & ModFunciones.sqlEscape(Dato.Cmp_Filtro) & "'"
                    Else
                        Where &= " and cmp_filtro = '" & ModFunciones.sqlEscape(Dato.Cmp_Filtro) & "'"
                    End If
                End If
                ' Because an empty or all-blank value counts as unset, rows with an empty
                ' cmp_padre cannot be selected through this function.
                If Dato.Cmp_Padre.Trim.ToUpper <> def.Cmp_Padre.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "cmp_padre = '" & ModFunciones.sqlEscape(Dato.Cmp_Padre) & "'"
                    Else
                        Where &= " and cmp_padre = '" & ModFunciones.sqlEscape(Dato.Cmp_Padre) & "'"
                    End If
                End If
                ' Char flags are compared exactly with the default 0, and the chosen character is
                ' quoted after going through sqlEscape.
                If Dato.CmpBase <> def.CmpBase Then
                    If Where.Trim = String.Empty Then
                        Where &= "cmpbase = '" & ModFunciones.sqlEscape(Dato.CmpBase) & "'"
                    Else
                        Where &= " and cmpbase = '" & ModFunciones.sqlEscape(Dato.CmpBase) & "'"
                    End If
                End If
                ' Zero is the coordinate default and is ignored, so a search for coord_x 0 returns
                ' rows at any x.
                If Dato.Coord_X <> def.Coord_X Then
                    If Where.Trim = String.Empty Then
                        Where &= "coord_x = " & Dato.Coord_X
                    Else
                        Where &= " and coord_x = " & Dato.Coord_X
                    End If
                End If
                If Dato.Coord_Y <> def.Coord_Y Then
                    If Where.Trim = String.Empty Then
                        Where &= "coord_y = " & Dato.Coord_Y
                    Else
                        Where &= " and coord_y = " & Dato.Coord_Y
                    End If
                End If
                ' Cve_Doc is compared with the value a fresh object carries and inlined as a
                ' number.
                If Dato.Cve_Doc <> def.Cve_Doc Then
                    If Where.Trim = String.Empty Then
                        Where &= "cve_doc = " & Dato.Cve_Doc
                    Else
                        Where &= " and cve_doc = " & Dato.Cve_Doc
                    End If
                End If
                If Dato.Dato_Gen.Trim.ToUpper <> def.Dato_Gen.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "dato_gen = '" & ModFunciones.sqlEscape(Dato.Dato_Gen) & "'"
                    Else
                        Where &= " and dato_gen = '" & ModFunciones.sqlEscape(Dato.Dato_Gen) & "'"
                    End If
                End If
                ' DefValue is the only text property checked for Nothing first; when it is Nothing
                ' this block is skipped instead of failing.
                If Not Dato.DefValue Is Nothing AndAlso Dato.DefValue.ToString.Trim.ToUpper <> def.DefValue.ToString.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "defvalue = '" & ModFunciones.sqlEscape(Dato.DefValue.ToString) & "'"
                    Else
                        Where &= " and defvalue = '" & ModFunciones.sqlEscape(Dato.DefValue.ToString) & "'"
                    End If
                End If

                If Dato.Documentacion.Trim.ToUpper <> def.Documentacion.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "documentacion = '" & ModFunciones.sqlEscape(Dato.Documentacion) & "'"
                    Else
                        Where &= " and documentacion = '" & ModFunciones.sqlEscape(Dato.Documentacion) & "'"
                    End If
                End If
                ' Example: F_Obs '1' adds f_obs = '1'; the default '0' adds nothing.
                If Dato.F_Obs <> def.F_Obs Then
                    If Where.Trim = String.Empty Then
                        Where &= "f_obs = '" & ModFunciones.sqlEscape(Dato.F_Obs) & "'"
                    Else
                        Where &= " and f_obs = '" & ModFunciones.sqlEscape(Dato.F_Obs) & "'"
                    End If
                End If
                If Dato.Field_is_Email <> def.Field_is_Email Then
                    If Where.Trim = String.Empty Then
                        Where &= "field_is_email = " & Dato.Field_is_Email
                    Else
                        Where &= " and field_is_email = " & Dato.Field_is_Email
                    End If
                End If
                ' With default No, an example holding an empty FuncionAutomatica still differs and
                ' adds funcionautomatica = '', while 'no' adds nothing.
                If Dato.FuncionAutomatica.Trim.ToUpper <> def.FuncionAutomatica.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "funcionautomatica = '" & ModFunciones.sqlEscape(Dato.FuncionAutomatica) & "'"
                    Else
                        Where &= " and funcionautomatica = '" & ModFunciones.sqlEscape(Dato.FuncionAutomatica) & "'"
                    End If
                End If
                If Dato.FuncionEsp.Trim.ToUpper <> def.FuncionEsp.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "funcionesp = '" & ModFunciones.sqlEscape(Dato.FuncionEsp) & "'"
                    Else
                        Where &= " and funcionesp = '" & ModFunciones.sqlEscape(Dato.FuncionEsp) & "'"
                    End If
                End If
                ' Only True can be searched, as hourtype = 1.
                If Dato.HourType <> def.HourType Then
                    If Where.Trim = String.Empty Then
                        Where &= "hourtype = " & IIf(Dato.HourType, 1, 0)
                    Else
                        Where &= " and hourtype = " & IIf(Dato.HourType, 1, 0)
                    End If
                End If
                ' Setting Id_Dato01 narrows the result to that key, still combined with any other
                ' non-default properties.
                If Dato.Id_Dato01 <> def.Id_Dato01 Then
                    If Where.Trim = String.Empty Then
                        Where &= "id_dato01 = " & Dato.Id_Dato01
                    Else
                        Where &= " and id_dato01 = " & Dato.Id_Dato01
                    End If
                End If
                If Dato.Idx_Tab <> def.Idx_Tab Then
                    If Where.Trim = String.Empty Then
                        Where &= "idx_tab = " & Dato.Idx_Tab
                    Else
                        Where &= " and idx_tab = " & Dato.Idx_Tab
                    End If
                End If
                ' Llave 'no' or ' NO ' counts as the default and is ignored; 'Si' adds llave =
                ' 'Si'.
                If Dato.Llave.Trim.ToUpper <> def.Llave.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "llave = '" & ModFunciones.sqlEscape(Dato.Llave) & "'"
                    Else
                        Where &= " and llave = '" & ModFunciones.sqlEscape(Dato.Llave) & "'"
                    End If
                End If
                ' longitud 50 matches the default and adds nothing.
                If Dato.Longitud <> def.Longitud Then
                    If Where.Trim = String.Empty Then
                        Where &= "longitud = " & Dato.Longitud
                    Else
                        Where &= " and longitud = " & Dato.Longitud
                    End If
                End If
                If Dato.Multiple <> def.Multiple Then
                    If Where.Trim = String.Empty Then
                        Where &= "multiple = '" & ModFunciones.sqlEscape(Dato.Multiple) & "'"
                    Else
                        Where &= " and multiple = '" & ModFunciones.sqlEscape(Dato.Multiple) & "'"
                    End If
                End If
                If Dato.Nom_Col.Trim.ToUpper <> def.Nom_Col.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "nom_col = '" & ModFunciones.sqlEscape(Dato.Nom_Col) & "'"
                    Else
                        Where &= " and nom_col = '" & ModFunciones.sqlEscape(Dato.Nom_Col) & "'"
                    End If
                End If
                ' nombre is matched as exact text after sqlEscape, with no wildcard.
                If Dato.Nombre.Trim.ToUpper <> def.Nombre.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "nombre = '" & ModFunciones.sqlEscape(Dato.Nombre) & "'"
                    Else
                        Where &= " and nombre = '" & ModFunciones.sqlEscape(Dato.Nombre) & "'"
                    End If
                End If
                If Dato.O_Dato <> def.O_Dato Then
                    If Where.Trim = String.Empty Then
                        Where &= "o_dato = '" & ModFunciones.sqlEscape(Dato.O_Dato) & "'"
                    Else
                        Where &= " and o_dato = '" & ModFunciones.sqlEscape(Dato.O_Dato) & "'"
                    End If
                End If
                ' oculto follows the same No-is-unset rule as llave.
                If Dato.Oculto.Trim.ToUpper <> def.Oculto.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "oculto = '" & ModFunciones.sqlEscape(Dato.Oculto) & "'"
                    Else
                        Where &= " and oculto = '" & ModFunciones.sqlEscape(Dato.Oculto) & "'"
                    End If
                End If
                If Dato.Page_Index <> def.Page_Index Then
                    If Where.Trim = String.Empty Then
                        Where &= "page_index = " & Dato.Page_Index
                    Else
                        Where &= " and page_index = " & Dato.Page_Index
                    End If
                End If
                If Dato.Plantilla <> def.Plantilla Then
                    If Where.Trim = String.Empty Then
                        Where &= "plantilla = " & Dato.Plantilla
                    Else
                        Where &= " and plantilla = " & Dato.Plantilla
                    End If
                End If
                If Dato.Rel_Def <> def.Rel_Def Then
                    If Where.Trim = String.Empty Then
                        Where &= "rel_def = '" & ModFunciones.sqlEscape(Dato.Rel_Def) & "'"
                    Else
                        Where &= " and rel_def = '" & ModFunciones.sqlEscape(Dato.Rel_Def) & "'"
                    End If
                End If
                If Dato.SoloLectura.Trim.ToUpper <> def.SoloLectura.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "sololectura = '" & ModFunciones.sqlEscape(Dato.SoloLectura) & "'"
                    Else
                        Where &= " and sololectura = '" & ModFunciones.sqlEscape(Dato.SoloLectura) & "'"
                    End If
                End If
                If Dato.Tab_Bng <> def.Tab_Bng Then
                    If Where.Trim = String.Empty Then
                        Where &= "tab_bng = " & Dato.Tab_Bng
                    Else
                        Where &= " and tab_bng = " & Dato.Tab_Bng
                    End If
                End If
                ' Tipo_Sec is compared directly, without trimming or case folding, against a fresh
                ' object's value.
                If Dato.Tipo_Sec <> def.Tipo_Sec Then
                    If Where.Trim = String.Empty Then
                        Where &= "tipo_sec = '" & ModFunciones.sqlEscape(Dato.Tipo_Sec) & "'"
                    Else
                        Where &= " and tipo_sec = '" & ModFunciones.sqlEscape(Dato.Tipo_Sec) & "'"
                    End If
                End If
                If Dato.Unico <> def.Unico Then
                    If Where.Trim = String.Empty Then
                        Where &= "unico = '" & ModFunciones.sqlEscape(Dato.Unico) & "'"
                    Else
                        Where &= " and unico = '" & ModFunciones.sqlEscape(Dato.Unico) & "'"
                    End If
                End If
                If Dato.ValidacionEsp.Trim.ToUpper <> def.ValidacionEsp.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "validacionesp = '" & ModFunciones.sqlEscape(Dato.ValidacionEsp) & "'"
                    Else
                        Where &= " and validacionesp = '" & ModFunciones.sqlEscape(Dato.ValidacionEsp) & "'"
                    End If
                End If
                ' width 112 matches the default and adds nothing.
                If Dato.Width <> def.Width Then
                    If Where.Trim = String.Empty Then
                        Where &= "width = " & Dato.Width
                    Else
                        Where &= " and width = '" & Dato.Width & "'"
                    End If
                End If
                ' Multilinea can only be searched as True, which adds multilinea = 1.
                If Dato.Multilinea <> def.Multilinea Then
                    If Where.Trim = String.Empty Then
                        Where &= "multilinea = " & IIf(Dato.Multilinea, 1, 0)
                    Else
                        Where &= " and multilinea = " & IIf(Dato.Multilinea, 1, 0)
                    End If
                End If

                ' The where keyword is added only when at least one condition was collected;
                ' otherwise the select has no filter and reads the whole table.
                If Where.Trim <> String.Empty Then
                    Where = " where " & Where
                End If
                ' select * keeps every column the DataRow constructor reads. Example: with no
                ' conditions the text is select * from dbDoc_grl01 followed by a trailing blank.
                strsql = "select * from dbDoc_grl01 " & Where
                dt = SqlHelper.ExecuteDatatable(strsql, CONFIG.SystemConnectionString)
                ' An empty result leaves the value at Nothing, so callers must test for Nothing
                ' before reading Length.
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    ' ReDim col(-1) makes a zero-length array that the loop grows by one slot per
                    ' row: with three rows the length goes 1, 2, 3 and the n-th row lands at index
                    ' n - 1.
                    ReDim col(-1)
                    For Each row As DataRow In dt.Rows
                        ReDim Preserve col(col.Length)
                        ' Each element is a full object built by the DataRow constructor and
                        ' carries CONFIG.SystemConnectionString as its ConnectionString.
                        col(col.Length - 1) = New CLS_DOC_GRL01(row)
                    Next
                    FindBy = col
                End If
            Else
                Console.WriteLine("El objeto que se recibió no contiene referencia a objeto CLS_DOC_GRL01")
            End If
        Catch ex As Exception
            Dim txt As String
            ' Failures, including a Nothing text property in the example, reach the caller as
            ' CLS_DOC_GRL01.FindBy: followed by the cause.
            txt = String.Format("CLS_DOC_GRL01.FindBy: {0}", ex.Message)
            Console.WriteLine(txt)
            Throw New Exception(txt)
        End Try
    End Function

    ''' <summary>
    ''' Same search built the same way, but the select runs on the given connection. The returned
    ''' objects still take CONFIG.SystemConnectionString in their constructor, so set
    ''' ConnectionString on each before calling the parameterless Insert, Update or Delete if they
    ''' should act on the same database.
    ''' </summary>
    Public Shared Function FindBy(ByVal Dato As CLS_DOC_GRL01, ByVal ConnectionString As String) As CLS_DOC_GRL01()
        Dim strsql As String
        Dim dt As DataTable
        Dim col() As CLS_DOC_GRL01
        Dim Where As String = ""
        Dim def As CLS_DOC_GRL01
        FindBy = Nothing
        Try
            If Not Dato Is Nothing Then
                ' def is built with the system connection, but only its property values are used,
                ' so the connection passed in is the only one queried.
                def = New CLS_DOC_GRL01
                'Se construye la condición de busqueda segun los valores del parámetro Dato
                If Dato.C_Dato <> def.C_Dato Then
                    If Where.Trim = String.Empty Then
                        Where &= "c_dato = " & Dato.C_Dato
                    Else
                        Where &= " and c_dato = " & Dato.C_Dato
                    End If
                End If
                ' sqlEscape applies only to the value placed between quotes; the comparison with
                ' the default uses the raw property.
                If Dato.Cmp_Binding.Trim.ToUpper <> def.Cmp_Binding.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "cmp_binding = '" & ModFunciones.sqlEscape(Dato.Cmp_Binding) & "'"
                    Else
                        Where &= " and cmp_binding = '" & ModFunciones.sqlEscape(Dato.Cmp_Binding) & "'"
                    End If
                End If
                If Dato.Cmp_Filtro.Trim.ToUpper <> def.Cmp_Filtro.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "cmp_filtro = '" & ModFunciones.sqlEscape(Dato.Cmp_Filtro) & "'"
                    Else
                        Where &= " and cmp_filtro = '" & ModFunciones.sqlEscape(Dato.Cmp_Filtro) & "'"
                    End If
                End If
                If Dato.Cmp_Padre.Trim.ToUpper <> def.Cmp_Padre.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "cmp_padre = '" & ModFunciones.sqlEscape(Dato.Cmp_Padre) & "'"
                    Else
                        Where &= " and cmp_padre = '" & ModFunciones.sqlEscape(Dato.Cmp_Padre) & "'"
                    End If
                End If
                If Dato.CmpBase <> def.CmpBase Then
                    If Where.Trim = String.Empty Then
                        Where &= "cmpbase = '" & ModFunciones.sqlEscape(Dato.CmpBase) & "'"
                    Else
                        Where &= " and cmpbase = '" & ModFunciones.sqlEscape(Dato.CmpBase) & "'"
                    End If
                End If
                ' coord_x and coord_y are matched only when nonzero.
                If Dato.Coord_X <> def.Coord_X Then
                    If Where.Trim = String.Empty Then
                        Where &= "coord_x = " & Dato.Coord_X
                    Else
                        Where &= " and coord_x = " & Dato.Coord_X
                    End If
                End If
                If Dato.Coord_Y <> def.Coord_Y Then
                    If Where.Trim = String.Empty Then
                        Where &= "coord_y = " & Dato.Coord_Y
                    Else
                        Where &= " and coord_y = " & Dato.Coord_Y
                    End If
                End If
                If Dato.Cve_Doc <> def.Cve_Doc Then
                    If Where.Trim = String.Empty Then
                        Where &= "cve_doc = " & Dato.Cve_Doc
                    Else
                        Where &= " and cve_doc = " & Dato.Cve_Doc
                    End If
                End If
                If Dato.Dato_Gen.Trim.ToUpper <> def.Dato_Gen.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "dato_gen = '" & ModFunciones.sqlEscape(Dato.Dato_Gen) & "'"
                    Else
                        Where &= " and dato_gen = '" & ModFunciones.sqlEscape(Dato.Dato_Gen) & "'"
                    End If
                End If
                ' DefValue is converted with ToString before trimming, and its value is escaped
                ' like the other text.
                If Not Dato.DefValue Is Nothing AndAlso Dato.DefValue.ToString.Trim.ToUpper <> def.DefValue.ToString.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "defvalue = '" & ModFunciones.sqlEscape(Dato.DefValue.ToString) & "'"
                    Else
                        Where &= " and defvalue = '" & ModFunciones.sqlEscape(Dato.DefValue.ToString) & "'"
                    End If
                End If

                If Dato.Documentacion.Trim.ToUpper <> def.Documentacion.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "documentacion = '" & ModFunciones.sqlEscape(Dato.Documentacion) & "'"
                    Else
                        Where &= " and documentacion = '" & ModFunciones.sqlEscape(Dato.Documentacion) & "'"
                    End If
                End If
                If Dato.F_Obs <> def.F_Obs Then
                    If Where.Trim = String.Empty Then
                        Where &= "f_obs = '" & ModFunciones.sqlEscape(Dato.F_Obs) & "'"
                    Else
                        Where &= " and f_obs = '" & ModFunciones.sqlEscape(Dato.F_Obs) & "'"
                    End If
                End If
                If Dato.Field_is_Email <> def.Field_is_Email Then
                    If Where.Trim = String.Empty Then
                        Where &= "field_is_email = " & Dato.Field_is_Email
                    Else
                        Where &= " and field_is_email = " & Dato.Field_is_Email
                    End If
                End If
                If Dato.FuncionAutomatica.Trim.ToUpper <> def.FuncionAutomatica.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "funcionautomatica = '" & ModFunciones.sqlEscape(Dato.FuncionAutomatica) & "'"
                    Else
                        Where &= " and funcionautomatica = '" & ModFunciones.sqlEscape(Dato.FuncionAutomatica) & "'"
                    End If
                End If
                If Dato.FuncionEsp.Trim.ToUpper <> def.FuncionEsp.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "funcionesp = '" & ModFunciones.sqlEscape(Dato.FuncionEsp) & "'"
                    Else
                        Where &= " and funcionesp = '" & ModFunciones.sqlEscape(Dato.FuncionEsp) & "'"
                    End If
                End If
                ' HourType False never filters, so results mix both hour types unless True is set.
                If Dato.HourType <> def.HourType Then
                    If Where.Trim = String.Empty Then
                        Where &= "hourtype = " & IIf(Dato.HourType, 1, 0)
                    Else
                        Where &= " and hourtype = " & IIf(Dato.HourType, 1, 0)
                    End If
                End If
                If Dato.Id_Dato01 <> def.Id_Dato01 Then
                    If Where.Trim = String.Empty Then
                        Where &= "id_dato01 = " & Dato.Id_Dato01
                    Else
                        Where &= " and id_dato01 = " & Dato.Id_Dato01
                    End If
                End If
                If Dato.Idx_Tab <> def.Idx_Tab Then
                    If Where.Trim = String.Empty Then
                        Where &= "idx_tab = " & Dato.Idx_Tab
                    Else
                        Where &= " and idx_tab = " & Dato.Idx_Tab
                    End If
                End If
                ' Llave follows the No-is-unset rule here too.
                If Dato.Llave.Trim.ToUpper <> def.Llave.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "llave = '" & ModFunciones.sqlEscape(Dato.Llave) & "'"
                    Else
                        Where &= " and llave = '" & ModFunciones.sqlEscape(Dato.Llave) & "'"
                    End If
                End If
                If Dato.Longitud <> def.Longitud Then
                    If Where.Trim = String.Empty Then
                        Where &= "longitud = " & Dato.Longitud
                    Else
                        Where &= " and longitud = " & Dato.Longitud
                    End If
                End If
                If Dato.Multiple <> def.Multiple Then
                    If Where.Trim = String.Empty Then
                        Where &= "multiple = '" & ModFunciones.sqlEscape(Dato.Multiple) & "'"
                    Else
                        Where &= " and multiple = '" & ModFunciones.sqlEscape(Dato.Multiple) & "'"
                    End If
                End If
                If Dato.Nom_Col.Trim.ToUpper <> def.Nom_Col.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "nom_col = '" & ModFunciones.sqlEscape(Dato.Nom_Col) & "'"
                    Else
                        Where &= " and nom_col = '" & ModFunciones.sqlEscape(Dato.Nom_Col) & "'"
                    End If
                End If
                If Dato.Nombre.Trim.ToUpper <> def.Nombre.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "nombre = '" & ModFunciones.sqlEscape(Dato.Nombre) & "'"
                    Else
                        Where &= " and nombre = '" & ModFunciones.sqlEscape(Dato.Nombre) & "'"
                    End If
                End If
                If Dato.O_Dato <> def.O_Dato Then
                    If Where.Trim = String.Empty Then
                        Where &= "o_dato = '" & ModFunciones.sqlEscape(Dato.O_Dato) & "'"
                    Else
                        Where &= " and o_dato = '" & ModFunciones.sqlEscape(Dato.O_Dato) & "'"
                    End If
                End If
                ' Oculto 'Si' adds oculto = 'Si'; 'No' in any case adds nothing.
                If Dato.Oculto.Trim.ToUpper <> def.Oculto.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "oculto = '" & ModFunciones.sqlEscape(Dato.Oculto) & "'"
                    Else
                        Where &= " and oculto = '" & ModFunciones.sqlEscape(Dato.Oculto) & "'"
                    End If
                End If
                If Dato.Page_Index <> def.Page_Index Then
                    If Where.Trim = String.Empty Then
                        Where &= "page_index = " & Dato.Page_Index
                    Else
                        Where &= " and page_index = " & Dato.Page_Index
                    End If
                End If
                If Dato.Plantilla <> def.Plantilla Then
                    If Where.Trim = String.Empty Then
                        Where &= "plantilla = " & Dato.Plantilla
                    Else
                        Where &= " and plantilla = " & Dato.Plantilla
                    End If
                End If
                If Dato.Rel_Def <> def.Rel_Def Then
                    If Where.Trim = String.Empty Then
                        Where &= "rel_def = '" & ModFunciones.sqlEscape(Dato.Rel_Def) & "'"
                    Else
                        Where &= " and rel_def = '" & ModFunciones.sqlEscape(Dato.Rel_Def) & "'"
                    End If
                End If
                If Dato.SoloLectura.Trim.ToUpper <> def.SoloLectura.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "sololectura = '" & ModFunciones.sqlEscape(Dato.SoloLectura) & "'"
                    Else
                        Where &= " and sololectura = '" & ModFunciones.sqlEscape(Dato.SoloLectura) & "'"
                    End If
                End If
                If Dato.Tab_Bng <> def.Tab_Bng Then
                    If Where.Trim = String.Empty Then
                        Where &= "tab_bng = " & Dato.Tab_Bng
                    Else
                        Where &= " and tab_bng = " & Dato.Tab_Bng
                    End If
                End If
                ' tipo_sec is quoted as a single character after sqlEscape.
                If Dato.Tipo_Sec <> def.Tipo_Sec Then
                    If Where.Trim = String.Empty Then
                        Where &= "tipo_sec = '" & ModFunciones.sqlEscape(Dato.Tipo_Sec) & "'"
                    Else
                        Where &= " and tipo_sec = '" & ModFunciones.sqlEscape(Dato.Tipo_Sec) & "'"
                    End If
                End If
                If Dato.Unico <> def.Unico Then
                    If Where.Trim = String.Empty Then
                        Where &= "unico = '" & ModFunciones.sqlEscape(Dato.Unico) & "'"
                    Else
                        Where &= " and unico = '" & ModFunciones.sqlEscape(Dato.Unico) & "'"
                    End If
                End If
                If Dato.ValidacionEsp.Trim.ToUpper <> def.ValidacionEsp.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "validacionesp = '" & ModFunciones.sqlEscape(Dato.ValidacionEsp) & "'"
                    Else
                        Where &= " and validacionesp = '" & ModFunciones.sqlEscape(Dato.ValidacionEsp) & "'"
                    End If
                End If
                If Dato.Width <> def.Width Then
                    If Where.Trim = String.Empty Then
                        Where &= "width = " & Dato.Width
                    Else
                        Where &= " and width = '" & Dato.Width & "'"
                    End If
                End If
                If Dato.Multilinea <> def.Multilinea Then
                    If Where.Trim = String.Empty Then
                        Where &= "multilinea = " & IIf(Dato.Multilinea, 1, 0)
                    Else
                        Where &= " and multilinea = " & IIf(Dato.Multilinea, 1, 0)
                    End If
                End If

                ' Without conditions the whole table on the given connection is returned.
                If Where.Trim <> String.Empty Then
                    Where = " where " & Where
                End If
                strsql = "select * from dbDoc_grl01 " & Where
                dt = SqlHelper.ExecuteDatatable(strsql, ConnectionString)
                ' A Nothing table, or one without rows, leaves the result at Nothing.
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    ReDim col(-1)
                    For Each row As DataRow In dt.Rows
                        ReDim Preserve col(col.Length)
                        ' Objects come from the DataRow constructor, so the full column set read
                        ' by select * is mapped.
                        col(col.Length - 1) = New CLS_DOC_GRL01(row)
                    Next
                    FindBy = col
                End If
            Else
                ' The Nothing-example message is printed here too, and the function returns
                ' Nothing.
                Console.WriteLine("El objeto que se recibió no contiene referencia a objeto CLS_DOC_GRL01")
            End If
        Catch ex As Exception
            Dim txt As String
            ' Errors carry the same FindBy prefix as the other overload.
            txt = String.Format("CLS_DOC_GRL01.FindBy: {0}", ex.Message)
            Console.WriteLine(txt)
            Throw New Exception(txt)
        End Try
    End Function

    ''' <summary>
    ''' Runs FindBy's query-by-example filter but selects only id_dato01, dato_gen, nombre, idx_tab,
    ''' tipo_sec, f_obs and multiple. The objects returned are partial: every other property keeps a
    ''' new object's default. Passing one to Update would therefore overwrite the stored row's other
    ''' columns with those defaults and copy them to derived documents. Load the full row, for
    ''' example with the Integer constructor, before saving.
    ''' </summary>
    Public Shared Function SimpleHelp_FindBy(ByVal Dato As CLS_DOC_GRL01) As CLS_DOC_GRL01()
        Dim strsql As String
        Dim dt As DataTable
        Dim col() As CLS_DOC_GRL01
        Dim Where As String = ""
        Dim def As CLS_DOC_GRL01
        SimpleHelp_FindBy = Nothing
        Try
            If Not Dato Is Nothing Then
                ' def plays the same role as in FindBy: unchanged properties of the example add no
                ' condition.
                def = New CLS_DOC_GRL01
                'Se construye la condición de busqueda segun los valores del parámetro Dato
                If Dato.C_Dato <> def.C_Dato Then
                    If Where.Trim = String.Empty Then
                        Where &= "c_dato = " & Dato.C_Dato
                    Else
                        Where &= " and c_dato = " & Dato.C_Dato
                    End If
                End If
                If Dato.Cmp_Binding.Trim.ToUpper <> def.Cmp_Binding.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "cmp_binding = '" & ModFunciones.sqlEscape(Dato.Cmp_Binding) & "'"
                    Else
                        Where &= " and cmp_binding = '" & ModFunciones.sqlEscape(Dato.Cmp_Binding) & "'"
                    End If
                End If
                If Dato.Cmp_Filtro.Trim.ToUpper <> def.Cmp_Filtro.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "cmp_filtro = '" & ModFunciones.sqlEscape(Dato.Cmp_Filtro) & "'"
                    Else
                        Where &= " and cmp_filtro = '" & ModFunciones.sqlEscape(Dato.Cmp_Filtro) & "'"
                    End If
                End If
                If Dato.Cmp_Padre.Trim.ToUpper <> def.Cmp_Padre.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "cmp_padre = '" & ModFunciones.sqlEscape(Dato.Cmp_Padre) & "'"
                    Else
                        Where &= " and cmp_padre = '" & ModFunciones.sqlEscape(Dato.Cmp_Padre) & "'"
                    End If
                End If
                If Dato.CmpBase <> def.CmpBase Then
                    If Where.Trim = String.Empty Then
                        Where &= "cmpbase = '" & ModFunciones.sqlEscape(Dato.CmpBase) & "'"
                    Else
                        Where &= " and cmpbase = '" & ModFunciones.sqlEscape(Dato.CmpBase) & "'"
                    End If
                End If
                If Dato.Coord_X <> def.Coord_X Then
                    If Where.Trim = String.Empty Then
                        Where &= "coord_x = " & Dato.Coord_X
                    Else
                        Where &= " and coord_x = " & Dato.Coord_X
                    End If
                End If
                If Dato.Coord_Y <> def.Coord_Y Then
                    If Where.Trim = String.Empty Then
                        Where &= "coord_y = " & Dato.Coord_Y
                    Else
                        Where &= " and coord_y = " & Dato.Coord_Y
                    End If
                End If
                If Dato.Cve_Doc <> def.Cve_Doc Then
                    If Where.Trim = String.Empty Then
                        Where &= "cve_doc = " & Dato.Cve_Doc
                    Else
                        Where &= " and cve_doc = " & Dato.Cve_Doc
                    End If
                End If
                If Dato.Dato_Gen.Trim.ToUpper <> def.Dato_Gen.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "dato_gen = '" & ModFunciones.sqlEscape(Dato.Dato_Gen) & "'"
                    Else
                        Where &= " and dato_gen = '" & ModFunciones.sqlEscape(Dato.Dato_Gen) & "'"
                    End If
                End If
                ' DefValue is trimmed directly here, without the ToString call FindBy makes; the
                ' Nothing check before it still guards the call.
                If Not Dato.DefValue Is Nothing AndAlso Dato.DefValue.Trim.ToUpper <> def.DefValue.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "defvalue = '" & ModFunciones.sqlEscape(Dato.DefValue.ToString) & "'"
                    Else
                        Where &= " and defvalue = '" & ModFunciones.sqlEscape(Dato.DefValue.ToString) & "'"
                    End If
                End If

                If Dato.Documentacion.Trim.ToUpper <> def.Documentacion.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "documentacion = '" & ModFunciones.sqlEscape(Dato.Documentacion) & "'"
                    Else
                        Where &= " and documentacion = '" & ModFunciones.sqlEscape(Dato.Documentacion) & "'"
                    End If
                End If
                If Dato.F_Obs <> def.F_Obs Then
                    If Where.Trim = String.Empty Then
                        Where &= "f_obs = '" & ModFunciones.sqlEscape(Dato.F_Obs) & "'"
                    Else
                        Where &= " and f_obs = '" & ModFunciones.sqlEscape(Dato.F_Obs) & "'"
                    End If
                End If
                If Dato.Field_is_Email <> def.Field_is_Email Then
                    If Where.Trim = String.Empty Then
                        Where &= "field_is_email = " & Dato.Field_is_Email
                    Else
                        Where &= " and field_is_email = " & Dato.Field_is_Email
                    End If
                End If
                If Dato.FuncionAutomatica.Trim.ToUpper <> def.FuncionAutomatica.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "funcionautomatica = '" & ModFunciones.sqlEscape(Dato.FuncionAutomatica) & "'"
                    Else
                        Where &= " and funcionautomatica = '" & ModFunciones.sqlEscape(Dato.FuncionAutomatica) & "'"
                    End If
                End If
                If Dato.FuncionEsp.Trim.ToUpper <> def.FuncionEsp.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "funcionesp = '" & ModFunciones.sqlEscape(Dato.FuncionEsp) & "'"
                    Else
                        Where &= " and funcionesp = '" & ModFunciones.sqlEscape(Dato.FuncionEsp) & "'"
                    End If
                End If
                If Dato.HourType <> def.HourType Then
                    If Where.Trim = String.Empty Then
                        Where &= "hourtype = " & IIf(Dato.HourType, 1, 0)
                    Else
                        Where &= " and hourtype = " & IIf(Dato.HourType, 1, 0)
                    End If
                End If
                If Dato.Id_Dato01 <> def.Id_Dato01 Then
                    ' Setting only Id_Dato01 returns just the rows with that key, each in the
                    ' seven-column form.
                    If Where.Trim = String.Empty Then
                        Where &= "id_dato01 = " & Dato.Id_Dato01
                    Else
                        Where &= " and id_dato01 = " & Dato.Id_Dato01
                    End If
                End If
                If Dato.Idx_Tab <> def.Idx_Tab Then
                    If Where.Trim = String.Empty Then
                        Where &= "idx_tab = " & Dato.Idx_Tab
                    Else
                        Where &= " and idx_tab = " & Dato.Idx_Tab
                    End If
                End If
                If Dato.Llave.Trim.ToUpper <> def.Llave.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "llave = '" & ModFunciones.sqlEscape(Dato.Llave) & "'"
                    Else
                        Where &= " and llave = '" & ModFunciones.sqlEscape(Dato.Llave) & "'"
                    End If
                End If
                If Dato.Longitud <> def.Longitud Then
                    If Where.Trim = String.Empty Then
                        Where &= "longitud = " & Dato.Longitud
                    Else
                        Where &= " and longitud = " & Dato.Longitud
                    End If
                End If
                If Dato.Multiple <> def.Multiple Then
                    If Where.Trim = String.Empty Then
                        Where &= "multiple = '" & ModFunciones.sqlEscape(Dato.Multiple) & "'"
                    Else
                        Where &= " and multiple = '" & ModFunciones.sqlEscape(Dato.Multiple) & "'"
                    End If
                End If
                If Dato.Nom_Col.Trim.ToUpper <> def.Nom_Col.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "nom_col = '" & ModFunciones.sqlEscape(Dato.Nom_Col) & "'"
                    Else
                        Where &= " and nom_col = '" & ModFunciones.sqlEscape(Dato.Nom_Col) & "'"
                    End If
                End If
                If Dato.Nombre.Trim.ToUpper <> def.Nombre.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "nombre = '" & ModFunciones.sqlEscape(Dato.Nombre) & "'"
                    Else
                        Where &= " and nombre = '" & ModFunciones.sqlEscape(Dato.Nombre) & "'"
                    End If
                End If
                If Dato.O_Dato <> def.O_Dato Then
                    If Where.Trim = String.Empty Then
                        Where &= "o_dato = '" & ModFunciones.sqlEscape(Dato.O_Dato) & "'"
                    Else
                        Where &= " and o_dato = '" & ModFunciones.sqlEscape(Dato.O_Dato) & "'"
                    End If
                End If
                If Dato.Oculto.Trim.ToUpper <> def.Oculto.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "oculto = '" & ModFunciones.sqlEscape(Dato.Oculto) & "'"
                    Else
                        Where &= " and oculto = '" & ModFunciones.sqlEscape(Dato.Oculto) & "'"
                    End If
                End If
                If Dato.Page_Index <> def.Page_Index Then
                    If Where.Trim = String.Empty Then
                        Where &= "page_index = " & Dato.Page_Index
                    Else
                        Where &= " and page_index = " & Dato.Page_Index
                    End If
                End If
                If Dato.Plantilla <> def.Plantilla Then
                    If Where.Trim = String.Empty Then
                        Where &= "plantilla = " & Dato.Plantilla
                    Else
                        Where &= " and plantilla = " & Dato.Plantilla
                    End If
                End If
                If Dato.Rel_Def <> def.Rel_Def Then
                    If Where.Trim = String.Empty Then
                        Where &= "rel_def = '" & ModFunciones.sqlEscape(Dato.Rel_Def) & "'"
                    Else
                        Where &= " and rel_def = '" & ModFunciones.sqlEscape(Dato.Rel_Def) & "'"
                    End If
                End If
                If Dato.SoloLectura.Trim.ToUpper <> def.SoloLectura.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "sololectura = '" & ModFunciones.sqlEscape(Dato.SoloLectura) & "'"
                    Else
                        Where &= " and sololectura = '" & ModFunciones.sqlEscape(Dato.SoloLectura) & "'"
                    End If
                End If
                If Dato.Tab_Bng <> def.Tab_Bng Then
                    If Where.Trim = String.Empty Then
                        Where &= "tab_bng = " & Dato.Tab_Bng
                    Else
                        Where &= " and tab_bng = " & Dato.Tab_Bng
                    End If
                End If
                If Dato.Tipo_Sec <> def.Tipo_Sec Then
                    If Where.Trim = String.Empty Then
                        Where &= "tipo_sec = '" & ModFunciones.sqlEscape(Dato.Tipo_Sec) & "'"
                    Else
                        Where &= " and tipo_sec = '" & ModFunciones.sqlEscape(Dato.Tipo_Sec) & "'"
                    End If
                End If
                If Dato.Unico <> def.Unico Then
                    If Where.Trim = String.Empty Then
                        Where &= "unico = '" & ModFunciones.sqlEscape(Dato.Unico) & "'"
                    Else
                        Where &= " and unico = '" & ModFunciones.sqlEscape(Dato.Unico) & "'"
                    End If
                End If
                If Dato.ValidacionEsp.Trim.ToUpper <> def.ValidacionEsp.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "validacionesp = '" & ModFunciones.sqlEscape(Dato.ValidacionEsp) & "'"
                    Else
                        Where &= " and validacionesp = '" & ModFunciones.sqlEscape(Dato.ValidacionEsp) & "'"
                    End If
                End If
                If Dato.Width <> def.Width Then
                    If Where.Trim = String.Empty Then
                        Where &= "width = " & Dato.Width
                    Else
                        Where &= " and width = '" & Dato.Width & "'"
                    End If
                End If
                If Dato.Multilinea <> def.Multilinea Then
                    If Where.Trim = String.Empty Then
                        Where &= "multilinea = " & IIf(Dato.Multilinea, 1, 0)
                    Else
                        Where &= " and multilinea = " & IIf(Dato.Multilinea, 1, 0)
                    End If
                End If
                ' As in FindBy, an example with no differences selects the whole table.
                If Where.Trim <> String.Empty Then
                    Where = " where " & Where
                End If
                ' The narrow projection is why rows are mapped by hand below: the DataRow
                ' constructor reads columns this select does not return.
                strsql = "select id_dato01, dato_gen, nombre, idx_tab, tipo_sec, f_obs, multiple from dbDoc_grl01 " & Where
                dt = SqlHelper.ExecuteDatatable(strsql, CONFIG.SystemConnectionString)
                ' No rows leaves the result at Nothing.
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    ReDim col(-1)
                    For Each row As DataRow In dt.Rows
                        ReDim Preserve col(col.Length)
                        ' A default object is created first, so unselected properties hold the
                        ' same defaults FindBy compares against.
                        col(col.Length - 1) = New CLS_DOC_GRL01
                        With col(col.Length - 1)
                            .Id_Dato01 = CInt(row("id_dato01"))
                            .Dato_Gen = CStr(row("dato_gen").ToString.Trim)
                            .Nombre = CStr(row("nombre").ToString.Trim)
                            ' tipo_sec, f_obs and multiple are assigned even when blank, whereas
                            ' GetData keeps the defaults for blank f_obs and multiple.
                            .Tipo_Sec = CChar(row("tipo_sec").ToString.Trim)
                            ' A NULL idx_tab leaves 0.
                            If Not IsDBNull(row("idx_tab")) Then
                                .Idx_Tab = CShort(row("idx_tab"))
                            End If
                            .F_Obs = CChar(row("f_obs").ToString.Trim)
                            .Multiple = CChar(row("multiple").ToString.Trim)
                        End With
                    Next
                    ' The array holds one partial object per row, in the order the table returned
                    ' them.
                    SimpleHelp_FindBy = col
                End If
            Else
                Console.WriteLine("El objeto que se recibió no contiene referencia a objeto CLS_DOC_GRL01")
            End If
        Catch ex As Exception
            Dim txt As String
            txt = String.Format("CLS_DOC_GRL01.SimpleHelp_FindBy: {0}", ex.Message)
            Console.WriteLine(txt)
            Throw New Exception(txt)
        End Try
    End Function
    ''' <summary>
    ''' Same partial lookup, run on the given connection; the partial objects again carry
    ''' CONFIG.SystemConnectionString and a new object's default in every unselected property.
    ''' </summary>
    Public Shared Function SimpleHelp_FindBy(ByVal Dato As CLS_DOC_GRL01, ByVal ConnectionString As String) As CLS_DOC_GRL01()
        Dim strsql As String
        Dim dt As DataTable
        Dim col() As CLS_DOC_GRL01
        Dim Where As String = ""
        Dim def As CLS_DOC_GRL01
        SimpleHelp_FindBy = Nothing
        Try
            If Not Dato Is Nothing Then
                ' def uses the system connection only while being built; the search itself goes to
                ' ConnectionString.
                def = New CLS_DOC_GRL01
                'Se construye la condición de busqueda segun los valores del parámetro Dato
                If Dato.C_Dato <> def.C_Dato Then
                    If Where.Trim = String.Empty Then
                        Where &= "c_dato = " & Dato.C_Dato
                    Else
                        Where &= " and c_dato = " & Dato.C_Dato
                    End If
                End If
                If Dato.Cmp_Binding.Trim.ToUpper <> def.Cmp_Binding.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "cmp_binding = '" & ModFunciones.sqlEscape(Dato.Cmp_Binding) & "'"
                    Else
                        Where &= " and cmp_binding = '" & ModFunciones.sqlEscape(Dato.Cmp_Binding) & "'"
                    End If
                End If
                If Dato.Cmp_Filtro.Trim.ToUpper <> def.Cmp_Filtro.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "cmp_filtro = '" & ModFunciones.sqlEscape(Dato.Cmp_Filtro) & "'"
                    Else
                        Where &= " and cmp_filtro = '" & ModFunciones.sqlEscape(Dato.Cmp_Filtro) & "'"
                    End If
                End If
                If Dato.Cmp_Padre.Trim.ToUpper <> def.Cmp_Padre.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "cmp_padre = '" & ModFunciones.sqlEscape(Dato.Cmp_Padre) & "'"
                    Else
                        Where &= " and cmp_padre = '" & ModFunciones.sqlEscape(Dato.Cmp_Padre) & "'"
                    End If
                End If
                If Dato.CmpBase <> def.CmpBase Then
                    If Where.Trim = String.Empty Then
                        Where &= "cmpbase = '" & ModFunciones.sqlEscape(Dato.CmpBase) & "'"
                    Else
                        Where &= " and cmpbase = '" & ModFunciones.sqlEscape(Dato.CmpBase) & "'"
                    End If
                End If
                If Dato.Coord_X <> def.Coord_X Then
                    If Where.Trim = String.Empty Then
                        Where &= "coord_x = " & Dato.Coord_X
                    Else
                        Where &= " and coord_x = " & Dato.Coord_X
                    End If
                End If
                If Dato.Coord_Y <> def.Coord_Y Then
                    If Where.Trim = String.Empty Then
                        Where &= "coord_y = " & Dato.Coord_Y
                    Else
                        Where &= " and coord_y = " & Dato.Coord_Y
                    End If
                End If
                If Dato.Cve_Doc <> def.Cve_Doc Then
                    If Where.Trim = String.Empty Then
                        Where &= "cve_doc = " & Dato.Cve_Doc
                    Else
                        Where &= " and cve_doc = " & Dato.Cve_Doc
                    End If
                End If
                If Dato.Dato_Gen.Trim.ToUpper <> def.Dato_Gen.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "dato_gen = '" & ModFunciones.sqlEscape(Dato.Dato_Gen) & "'"
                    Else
                        Where &= " and dato_gen = '" & ModFunciones.sqlEscape(Dato.Dato_Gen) & "'"
                    End If
                End If
                ' DefValue is compared only when not Nothing, trimmed directly without ToString.
                If Not Dato.DefValue Is Nothing AndAlso Dato.DefValue.Trim.ToUpper <> def.DefValue.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "defvalue = '" & ModFunciones.sqlEscape(Dato.DefValue.ToString) & "'"
                    Else
                        Where &= " and defvalue = '" & ModFunciones.sqlEscape(Dato.DefValue.ToString) & "'"
                    End If
                End If

                If Dato.Documentacion.Trim.ToUpper <> def.Documentacion.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "documentacion = '" & ModFunciones.sqlEscape(Dato.Documentacion) & "'"
                    Else
                        Where &= " and documentacion = '" & ModFunciones.sqlEscape(Dato.Documentacion) & "'"
                    End If
                End If
                If Dato.F_Obs <> def.F_Obs Then
                    If Where.Trim = String.Empty Then
                        Where &= "f_obs = '" & ModFunciones.sqlEscape(Dato.F_Obs) & "'"
                    Else
                        Where &= " and f_obs = '" & ModFunciones.sqlEscape(Dato.F_Obs) & "'"
                    End If
                End If
                If Dato.Field_is_Email <> def.Field_is_Email Then
                    If Where.Trim = String.Empty Then
                        Where &= "field_is_email = " & Dato.Field_is_Email
                    Else
                        Where &= " and field_is_email = " & Dato.Field_is_Email
                    End If
                End If
                If Dato.FuncionAutomatica.Trim.ToUpper <> def.FuncionAutomatica.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "funcionautomatica = '" & ModFunciones.sqlEscape(Dato.FuncionAutomatica) & "'"
                    Else
                        Where &= " and funcionautomatica = '" & ModFunciones.sqlEscape(Dato.FuncionAutomatica) & "'"
                    End If
                End If
                If Dato.FuncionEsp.Trim.ToUpper <> def.FuncionEsp.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "funcionesp = '" & ModFunciones.sqlEscape(Dato.FuncionEsp) & "'"
                    Else
                        Where &= " and funcionesp = '" & ModFunciones.sqlEscape(Dato.FuncionEsp) & "'"
                    End If
                End If
                If Dato.HourType <> def.HourType Then
                    If Where.Trim = String.Empty Then
                        Where &= "hourtype = " & IIf(Dato.HourType, 1, 0)
                    Else
                        Where &= " and hourtype = " & IIf(Dato.HourType, 1, 0)
                    End If
                End If
                If Dato.Id_Dato01 <> def.Id_Dato01 Then
                    If Where.Trim = String.Empty Then
                        Where &= "id_dato01 = " & Dato.Id_Dato01
                    Else
                        Where &= " and id_dato01 = " & Dato.Id_Dato01
                    End If
                End If
                If Dato.Idx_Tab <> def.Idx_Tab Then
                    If Where.Trim = String.Empty Then
                        Where &= "idx_tab = " & Dato.Idx_Tab
                    Else
                        Where &= " and idx_tab = " & Dato.Idx_Tab
                    End If
                End If
                If Dato.Llave.Trim.ToUpper <> def.Llave.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "llave = '" & ModFunciones.sqlEscape(Dato.Llave) & "'"
                    Else
                        Where &= " and llave = '" & ModFunciones.sqlEscape(Dato.Llave) & "'"
                    End If
                End If
                If Dato.Longitud <> def.Longitud Then
                    If Where.Trim = String.Empty Then
                        Where &= "longitud = " & Dato.Longitud
                    Else
                        Where &= " and longitud = " & Dato.Longitud
                    End If
                End If
                If Dato.Multiple <> def.Multiple Then
                    If Where.Trim = String.Empty Then
                        Where &= "multiple = '" & ModFunciones.sqlEscape(Dato.Multiple) & "'"
                    Else
                        Where &= " and multiple = '" & ModFunciones.sqlEscape(Dato.Multiple) & "'"
                    End If
                End If
                If Dato.Nom_Col.Trim.ToUpper <> def.Nom_Col.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "nom_col = '" & ModFunciones.sqlEscape(Dato.Nom_Col) & "'"
                    Else
                        Where &= " and nom_col = '" & ModFunciones.sqlEscape(Dato.Nom_Col) & "'"
                    End If
                End If
                If Dato.Nombre.Trim.ToUpper <> def.Nombre.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "nombre = '" & ModFunciones.sqlEscape(Dato.Nombre) & "'"
                    Else
                        Where &= " and nombre = '" & ModFunciones.sqlEscape(Dato.Nombre) & "'"
                    End If
                End If
                If Dato.O_Dato <> def.O_Dato Then
                    If Where.Trim = String.Empty Then
                        Where &= "o_dato = '" & ModFunciones.sqlEscape(Dato.O_Dato) & "'"
                    Else
                        Where &= " and o_dato = '" & ModFunciones.sqlEscape(Dato.O_Dato) & "'"
                    End If
                End If
                If Dato.Oculto.Trim.ToUpper <> def.Oculto.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "oculto = '" & ModFunciones.sqlEscape(Dato.Oculto) & "'"
                    Else
                        Where &= " and oculto = '" & ModFunciones.sqlEscape(Dato.Oculto) & "'"
                    End If
                End If
                If Dato.Page_Index <> def.Page_Index Then
                    If Where.Trim = String.Empty Then
                        Where &= "page_index = " & Dato.Page_Index
                    Else
                        Where &= " and page_index = " & Dato.Page_Index
                    End If
                End If
                If Dato.Plantilla <> def.Plantilla Then
                    If Where.Trim = String.Empty Then
                        Where &= "plantilla = " & Dato.Plantilla
                    Else
                        Where &= " and plantilla = " & Dato.Plantilla
                    End If
                End If
                If Dato.Rel_Def <> def.Rel_Def Then
                    If Where.Trim = String.Empty Then
                        Where &= "rel_def = '" & ModFunciones.sqlEscape(Dato.Rel_Def) & "'"
                    Else
                        Where &= " and rel_def = '" & ModFunciones.sqlEscape(Dato.Rel_Def) & "'"
                    End If
                End If
                If Dato.SoloLectura.Trim.ToUpper <> def.SoloLectura.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "sololectura = '" & ModFunciones.sqlEscape(Dato.SoloLectura) & "'"
                    Else
                        Where &= " and sololectura = '" & ModFunciones.sqlEscape(Dato.SoloLectura) & "'"
                    End If
                End If
                If Dato.Tab_Bng <> def.Tab_Bng Then
                    If Where.Trim = String.Empty Then
                        Where &= "tab_bng = " & Dato.Tab_Bng
                    Else
                        Where &= " and tab_bng = " & Dato.Tab_Bng
                    End If
                End If
                If Dato.Tipo_Sec <> def.Tipo_Sec Then
                    If Where.Trim = String.Empty Then
                        Where &= "tipo_sec = '" & ModFunciones.sqlEscape(Dato.Tipo_Sec) & "'"
                    Else
                        Where &= " and tipo_sec = '" & ModFunciones.sqlEscape(Dato.Tipo_Sec) & "'"
                    End If
                End If
                If Dato.Unico <> def.Unico Then
                    If Where.Trim = String.Empty Then
                        Where &= "unico = '" & ModFunciones.sqlEscape(Dato.Unico) & "'"
                    Else
                        Where &= " and unico = '" & ModFunciones.sqlEscape(Dato.Unico) & "'"
                    End If
                End If
                If Dato.ValidacionEsp.Trim.ToUpper <> def.ValidacionEsp.Trim.ToUpper Then
                    If Where.Trim = String.Empty Then
                        Where &= "validacionesp = '" & ModFunciones.sqlEscape(Dato.ValidacionEsp) & "'"
                    Else
                        Where &= " and validacionesp = '" & ModFunciones.sqlEscape(Dato.ValidacionEsp) & "'"
                    End If
                End If
                If Dato.Width <> def.Width Then
                    If Where.Trim = String.Empty Then
                        Where &= "width = " & Dato.Width
                    Else
                        Where &= " and width = '" & Dato.Width & "'"
                    End If
                End If
                If Dato.Multilinea <> def.Multilinea Then
                    If Where.Trim = String.Empty Then
                        Where &= "multilinea = " & IIf(Dato.Multilinea, 1, 0)
                    Else
                        Where &= " and multilinea = " & IIf(Dato.Multilinea, 1, 0)
                    End If
                End If
                ' An empty Where means every row on the given connection, each returned in the
                ' seven-column form.
                If Where.Trim <> String.Empty Then
                    Where = " where " & Where
                End If
                ' Same seven columns as the other overload, so the same hand mapping follows.
                strsql = "select id_dato01, dato_gen, nombre, idx_tab, tipo_sec, f_obs, multiple from dbDoc_grl01 " & Where
                dt = SqlHelper.ExecuteDatatable(strsql, ConnectionString)
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    ReDim col(-1)
                    For Each row As DataRow In dt.Rows
                        ReDim Preserve col(col.Length)
                        ' Each element starts as a default object before the selected columns are
                        ' copied in.
                        col(col.Length - 1) = New CLS_DOC_GRL01
                        With col(col.Length - 1)
                            .Id_Dato01 = CInt(row("id_dato01"))
                            .Dato_Gen = CStr(row("dato_gen").ToString.Trim)
                            .Nombre = CStr(row("nombre").ToString.Trim)
                            ' CChar takes the first character of the trimmed tipo_sec text.
                            .Tipo_Sec = CChar(row("tipo_sec").ToString.Trim)
                            If Not IsDBNull(row("idx_tab")) Then
                                .Idx_Tab = CShort(row("idx_tab"))
                            End If
                            .F_Obs = CChar(row("f_obs").ToString.Trim)
                            .Multiple = CChar(row("multiple").ToString.Trim)
                        End With
                    Next
                    ' Returned only when at least one row matched; otherwise the result stays
                    ' Nothing.
                    SimpleHelp_FindBy = col
                End If
            Else
                Console.WriteLine("El objeto que se recibió no contiene referencia a objeto CLS_DOC_GRL01")
            End If
        Catch ex As Exception
            Dim txt As String
            ' Errors carry the SimpleHelp_FindBy prefix shared with the other overload.
            txt = String.Format("CLS_DOC_GRL01.SimpleHelp_FindBy: {0}", ex.Message)
            Console.WriteLine(txt)
            Throw New Exception(txt)
        End Try
    End Function
End Class
End Namespace
