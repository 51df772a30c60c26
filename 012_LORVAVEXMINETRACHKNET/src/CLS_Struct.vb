' Builds a catalog of CREATE TABLE statements for a fixed list of tables grouped by subsystem, and
' sets up empty column layouts for table structure and pending SQL commands. The constructor
' defines those layouts and then calls GeneraTablas. GeneraTablas asks GeneraStruct for each
' table's column rows and joins them into one statement per table. Callers read the results
' through the three read-only properties.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.DAT

Partial Public Class CLS_Struct
    Inherits Object

    Dim dtESTRUCTURA_ As DataTable = New DataTable
    Dim dtTABLAS_ As DataTable = New DataTable
    Dim dtUPDATES_ As DataTable = New DataTable
    Dim tabla_ As String
    Dim dtnuevos As DataTable

    Public ReadOnly Property Estructura As DataTable
        Get
            Return dtESTRUCTURA_
        End Get
    End Property
    Public ReadOnly Property CreateTable As DataTable
        Get
            Return dtTABLAS_
        End Get
    End Property
    Public ReadOnly Property UPDATES As DataTable
        Get
            Return dtUPDATES_
        End Get
    End Property

    Public Sub New()
        '' Estructura
        dtESTRUCTURA_.Columns.Add("CAMPO")
        dtESTRUCTURA_.Columns.Add("TIPO")
        dtESTRUCTURA_.Columns.Add("INFEXTRA")
        dtESTRUCTURA_.Columns.Add("LLENAR")
        dtESTRUCTURA_.Columns.Add("EXISTE")
        '' Nuevas tablas
        dtnuevos = New DataTable("NUEVOS")
        dtnuevos.Columns.Add("TABLA", GetType(String))
        dtnuevos.Columns.Add("CAMPO", GetType(String))
        dtnuevos.Columns.Add("TIPO", GetType(String))
        dtnuevos.Columns.Add("INFEXTRA", GetType(String))
        dtnuevos.Columns.Add("LLENAR", GetType(String))
        '' ACTUALIZACIONES
        dtUPDATES_.Columns.Add("SQLCOMMAND", GetType(String))
        dtUPDATES_.Columns.Add("SYSTEM", GetType(String))
        ' GeneraTablas adds the dtTABLAS_ columns itself, so it has to run only once per instance;
        ' a second call would fail on the duplicate column names.
        GeneraTablas()
    End Sub

    ''' <summary>
    ''' Fills CreateTable with one row per table that GeneraStruct describes: its name (TABLA), its
    ''' subsystem (SISTEMA) and the CREATE TABLE built from its columns (CREATETABLE).
    ''' </summary>
    Private Sub GeneraTablas()
        dtTABLAS_.Columns.Add("TABLA", GetType(String))
        dtTABLAS_.Columns.Add("SISTEMA", GetType(String))
        dtTABLAS_.Columns.Add("CREATETABLE", GetType(String))
        ' Keys are subsystems and values are their table names. DBBITACORA appears under all three
        ' keys, so CreateTable gets three DBBITACORA rows that differ only in SISTEMA.
        Dim tablas As New Dictionary(Of String, String()) From {
            {"EBOOK", {"DBBITACORA", "DBCONF_BLOQ", "DBCONF_DOC", "DBCONF_REPORTES", "DBCONF_VARIABLESX", "DBDOC_CVE02", "DBDOC_GRL01", "DBDOC_NUM03",
                       "DBMAESTRA", "DBMULTIPLE", "DBNOTAS", "DBREL_MULTIPLE", "DBTAB_EST", "DBIDRELACIONAL", "DBFILESUPLOADED", "DBCONF_TRANSFVIRTUAL",
                       "DBCONF_NIVEL", "DBEFCONF20", "DBCAT_OBJ", "DBNOTAS_CAMPO", "DBFILESATTACH", "DBEXCELIMPORTCONF"}},
            {"WELRAVIA", {"JOINTIPOS", "DBDBEXEC02", "DBDBFILE01", "DBNIVMEN00", "DBBITACORA", "DBCONFIG99", "DBPERMITMENU", "DBPPOSITIONMENU", "DBGROUPMENU",
                          "DBCONF_ACCESODIREC"}},
            {"ABCP", {"DBTEMAS", "FALLAS__", "FOLFAL__", "DBAGENDA", "DBCONSIS99", "DBHELP_HH", "DBMENSAJES", "DBNOTA_NN", "DBPERMISOS", "DBTABCHECA",
                      "DBTABPASS", "DBTABPERMIT", "DBTABPUESS", "DBTABSIST", "DBROLPERMIT", "DBBITACORA", "DBCAT_SEC", "DBCOMMENTS", "DBGROUPS",
                      "DBREL_GROUP_USER", "DBGROUPPERMIT"}}}
        For Each sistema As String In tablas.Keys
            For Each tabla As String In tablas(sistema)
                Dim campos As New List(Of String)
                For Each campo As DataRow In GeneraStruct(tabla, sistema).Rows
                    ' Only CAMPO is trimmed, and TIPO and INFEXTRA are joined with no separator,
                    ' so INFEXTRA must carry its own leading space. For example, " ID ", "int", "
                    ' NOT NULL" gives "[ID] int NOT NULL".
                    campos.Add("[" & Trim(campo("CAMPO")) & "] " & campo("TIPO") & campo("INFEXTRA"))
                Next
                ' Two fields give, for example, "CREATE TABLE dbo.[DBNOTAS] ([ID] int,[TXT]
                ' varchar(50)) ON [PRIMARY]". If GeneraStruct returns no rows, the parentheses are
                ' empty.
                dtTABLAS_.Rows.Add(tabla, sistema, "CREATE TABLE dbo.[" & tabla & "] (" & String.Join(",", campos) & ") ON [PRIMARY]")
            Next
        Next
    End Sub

End Class
