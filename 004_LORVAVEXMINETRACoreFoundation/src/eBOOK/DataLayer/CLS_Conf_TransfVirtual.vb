' Maps one row of the dbConf_TransfVirtual table to an object and back. The row holds connection
' settings (server, user, password, database, service name, protocol, port, provider), table,
' key-column and stored-procedure settings, and optional file and worksheet values. Loading goes
' through the private getConf_Virtual overloads, reached from the Id constructor or
' getObjectFromBookId, and copies the first returned row into the private fields. The property
' setters fill the same fields, and GetInsertScript and GetUpdateScript turn them back into
' literal SQL text that Insert and Update run. findBy builds a WHERE clause from every property
' that differs from a freshly constructed object and loads one object per matching uid, while the
' Oracle-named methods and getConf_VirtualFromProcedure work from their arguments rather than the
' fields.
Imports System.Data.SqlClient
Imports System.Data.SqlDbType
Imports System.Data.OleDb
Imports System.Data.OracleClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports System.Data.Odbc
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBOOK.DataLayer
Public Class CLS_Conf_TransfVirtual

#Region "Declaraciones"
    ''' <summary>
    ''' Holds the row's uid column. Loading fills it, GetUpdateScript uses it only in its WHERE
    ''' clause, and GetInsertScript leaves it out so the database supplies the value.
    ''' </summary>
    Private m_uid As Int32
    ''' <summary>
    ''' Stored in ucve_bloq, the column getObjectFromBookId filters on when it loads a
    ''' configuration.
    ''' </summary>
    Private m_ucve_bloq As Int32
    Private m_uservidor As String = ""
    Private m_uusuario As String = ""
    Private m_upassword As String = ""
    Private m_udatabase As String = ""
    Private m_utableschema As String = ""
    Private m_utable As String = ""
    Private m_ukeycol As String = ""
    Private m_utabequiv As String = ""
    Private m_ustoredprocedure As String = ""
    Private m_uavanceact As Integer
    ''' <summary>
    ''' Stored in the uuse_file column. Loading turns a NULL column into 0, and both script builders
    ''' write it as a bare integer.
    ''' </summary>
    Private m_useFile As Integer
    ''' <summary>
    ''' Unlike the string fields above, this field and m_WorkSheet, m_Protocolo and m_Service_Name
    ''' start as Nothing, not "". Loading sets them to "" when their column is NULL.
    ''' </summary>
    Private m_FileName As String
    Private m_WorkSheet As String
    ''' <summary>
    ''' Filled on load from the trimmed ukeycol column. No insert, update or search statement in
    ''' this class reads it.
    ''' </summary>
    Private KeyColNames_() As String

    Private m_Protocolo As String
    Private m_Puerto As Integer
    Private m_Service_Name As String
    ''' <summary>
    ''' Provider code kept as a plain Integer and persisted in the proveedorbd column. Because its
    ''' default is 0, findBy cannot search for rows whose provider is 0.
    ''' </summary>
    Private m_ProveedorBD As Integer
    ''' <summary>
    ''' Typed provider value defaulting to SQLSERVER. None of the SQL text built in this class reads
    ''' or writes it; the statements use m_ProveedorBD instead.
    ''' </summary>
    Private m_ProveedorBDVirtual As ProveedorBDV = ProveedorBDV.SQLSERVER

#End Region

#Region "Constructores"
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Loads the row whose uid equals id. If no row matches, every field keeps its default, so UId
    ''' stays 0; database errors are raised to the caller by getConf_Virtual.
    ''' </summary>
    Public Sub New(ByVal id As Int32)
        getConf_Virtual(id)
    End Sub

#End Region

#Region "Propietades"
    Public Property UId() As Int32
        Get
            Return m_uid
        End Get
        Set(ByVal Value As Int32)
            m_uid = Value
        End Set
    End Property
    Public Property UseFile() As Int32
        Get
            Return m_useFile
        End Get
        Set(ByVal Value As Int32)
            m_useFile = Value
        End Set
    End Property
    Public Property UCve_bloq() As Int32
        Get
            Return m_ucve_bloq
        End Get
        Set(ByVal Value As Int32)
            m_ucve_bloq = Value
        End Set
    End Property
    Public Property UServidor() As String
        Get
            Return m_uservidor
        End Get
        Set(ByVal Value As String)
            m_uservidor = Value
        End Set
    End Property
    Public Property UUsuario() As String
        Get
            Return m_uusuario
        End Get
        Set(ByVal Value As String)
            m_uusuario = Value
        End Set
    End Property
    Public Property UPassword() As String
        Get
            Return m_upassword
        End Get
        Set(ByVal Value As String)
            m_upassword = Value
        End Set
    End Property
    Public Property UDatabase() As String
        Get
            Return m_udatabase
        End Get
        Set(ByVal Value As String)
            m_udatabase = Value
        End Set
    End Property
    Public Property UTableSchema() As String
        Get
            Return m_utableschema
        End Get
        Set(ByVal Value As String)
            m_utableschema = Value
        End Set
    End Property
    Public Property UTable() As String
        Get
            Return m_utable
        End Get
        Set(ByVal Value As String)
            m_utable = Value
        End Set
    End Property

    Public Property UKeyCol() As String
        Get
            Return m_ukeycol
        End Get
        Set(ByVal Value As String)
            m_ukeycol = Value
        End Set
    End Property
    Public Property UTabEquiv() As String
        Get
            Return m_utabequiv
        End Get
        Set(ByVal Value As String)
            m_utabequiv = Value
        End Set
    End Property
    Public Property UStoredProcedure() As String
        Get
            Return m_ustoredprocedure
        End Get
        Set(ByVal Value As String)
            m_ustoredprocedure = Value
        End Set
    End Property
    Public Property UAvanceAct() As Integer
        Get
            Return m_uavanceact
        End Get
        Set(ByVal Value As Integer)
            m_uavanceact = Value
        End Set
    End Property
    Public Property FileName() As String
        Get
            Return m_FileName
        End Get
        Set(ByVal Value As String)
            m_FileName = Value
        End Set
    End Property
    Public Property WorkSheet() As String
        Get
            Return m_WorkSheet
        End Get
        Set(ByVal Value As String)
            m_WorkSheet = Value
        End Set
    End Property
    ''' <summary>
    ''' Getter and setter pass the array reference itself, so a caller changing elements through it
    ''' changes this object's array too.
    ''' </summary>
    Public Property KeyColNames() As String()
        Get
            Return KeyColNames_
        End Get
        Set(ByVal Value As String())
            KeyColNames_ = Value
        End Set
    End Property

    Public Property Protocolo() As String
        Get
            Return m_Protocolo
        End Get
        Set(ByVal Value As String)
            m_Protocolo = Value
        End Set
    End Property
    Public Property Puerto() As Integer
        Get
            Return m_Puerto
        End Get
        Set(ByVal Value As Integer)
            m_Puerto = Value
        End Set
    End Property
    Public Property Service_Name() As String
        Get
            Return m_Service_Name
        End Get
        Set(ByVal Value As String)
            m_Service_Name = Value
        End Set
    End Property
    ''' <summary>
    ''' Has two members, 0 and 1. The integer ProveedorBD property is never converted to or from
    ''' this enum in this class.
    ''' </summary>
    Public Enum ProveedorBDV
        SQLSERVER = 0
        ORACLE = 1
    End Enum

    Public Property ProveedorBD() As Integer
        Get
            Return m_ProveedorBD
        End Get
        Set(ByVal Value As Integer)
            m_ProveedorBD = Value
        End Set
    End Property
    Public Property ProveedorBDVirtual() As ProveedorBDV
        Get
            Return m_ProveedorBDVirtual
        End Get
        Set(ByVal Value As ProveedorBDV)
            m_ProveedorBDVirtual = Value
        End Set
    End Property
#End Region


    ''' <summary>
    ''' Sirve para obtener el Script de insert
    ''' </summary>
    ''' <returns></returns>
    Public Function GetInsertScript() As String
        Dim sScript As String = ""
        Try
            ' The column list and the VALUES list must stay in the same order, 18 entries each,
            ' because values are matched to columns by position. Text fields go through sqlEscape
            ' and are wrapped in single quotes, while numeric fields are appended bare.
            Dim sbScript As New System.Text.StringBuilder
            'NOTA: LOS CAMPOS AUTONUMERICOS Y DATE NO SE INCLUYEN ** se puede omitir el uid si es autoincrementable
            sbScript.Append("insert into dbconf_transfvirtual(ucve_bloq, uservidor, uusuario, upassword, udatabase, utableschema, utable, ukeycol, utabequiv, ustoredprocedure, uavanceact, uuse_file, ufile_name, uwork_sheet,service_name,protocolo,puerto,proveedorbd) ")
            sbScript.Append(" values(")
            sbScript.Append(m_ucve_bloq)
            sbScript.Append(", '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_uservidor))
            sbScript.Append("', '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_uusuario))
            sbScript.Append("', '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_upassword))
            sbScript.Append("', '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_udatabase))
            sbScript.Append("', '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_utableschema))
            sbScript.Append("', '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_utable))
            sbScript.Append("', '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_ukeycol))
            sbScript.Append("', '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_utabequiv))
            sbScript.Append("', '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_ustoredprocedure))
            ' Closes the quote on ustoredprocedure. The next two values, uavanceact and uuse_file,
            ' are appended as unquoted integers.
            sbScript.Append("', ")
            sbScript.Append(m_uavanceact)
            sbScript.Append(", ")
            sbScript.Append(m_useFile)
            sbScript.Append(", '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_FileName))
            sbScript.Append("', '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_WorkSheet))
            sbScript.Append("', '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_Service_Name))
            sbScript.Append("', '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_Protocolo))
            sbScript.Append("', ")
            ' Puerto and ProveedorBD are turned into text and passed through sqlEscape but left
            ' unquoted, so they land as numeric literals. For example, port 5000 and provider 1
            ' end the statement as "..., 5000, 1)".
            sbScript.Append(PROCNASA.Funciones.sqlEscape(CStr(m_Puerto)))
            sbScript.Append(", ")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(CStr(m_ProveedorBD)))
            sbScript.Append(")")
            sScript = sbScript.ToString
        Catch ex As Exception
            ' The new Exception carries only the prefixed message; the original exception is not
            ' attached as its InnerException, so its type and stack trace are lost to the caller.
            Dim msg As String = "CLS_Conf_TransfVirtual.GetInsertScript: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return sScript
    End Function
    ''' <summary>
    ''' Sirve para realizar el insert en la base de datos
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Insert() As Integer
        ' Any failure, whether building the text or running it, is written to the console and
        ' reported as -1 instead of being raised. Otherwise the result is the value
        ' SqlHelper.ExecuteScalar returns, converted with CInt.
        Try
            Dim strSQL As String
            'obtiene script
            strSQL = GetInsertScript()
            'Ejecuta Insert
            Return CInt(SqlHelper.ExecuteScalar(strSQL, CONFIG.SystemConnectionString))
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_Conf_TransfVirtual.Insert(" & ex.TargetSite.Name & "): " & ex.Message)
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Sirve para obtener el Script de update
    ''' </summary>
    ''' <returns></returns>
    Public Function GetUpdateScript() As String
        ' Writes every column except uid and targets the row whose uid equals m_uid. UId must
        ' therefore be loaded or set first; with the default 0 the statement targets uid = 0.
        Try
            Dim sbScript As New System.Text.StringBuilder
            sbScript.Append("update dbconf_transfvirtual ")
            sbScript.Append(" set ucve_bloq = ")
            sbScript.Append(m_ucve_bloq)
            sbScript.Append(", uservidor = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_uservidor))
            sbScript.Append("', uusuario = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_uusuario))
            sbScript.Append("', upassword = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_upassword))
            sbScript.Append("', udatabase = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_udatabase))
            sbScript.Append("', utableschema = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_utableschema))
            sbScript.Append("', utable = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_utable))
            sbScript.Append("', ukeycol = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_ukeycol))
            sbScript.Append("', utabequiv = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_utabequiv))
            sbScript.Append("', ustoredprocedure = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_ustoredprocedure))
            sbScript.Append("', uavanceact = ")
            sbScript.Append(m_uavanceact)
            sbScript.Append(", uuse_file = ")
            sbScript.Append(m_useFile)
            sbScript.Append(", ufile_name = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_FileName))
            sbScript.Append("', uwork_sheet = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_WorkSheet))
            sbScript.Append("', service_name = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_Service_Name))
            sbScript.Append("', protocolo = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_Protocolo))
            ' As in GetInsertScript, puerto and ProveedorBD are appended unquoted, so they must
            ' hold integer text.
            sbScript.Append("', puerto = ")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(CStr(m_Puerto)))
            sbScript.Append(", ProveedorBD = ")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(CStr(m_ProveedorBD)))
            sbScript.Append(" where uid = ")
            sbScript.Append(m_uid)
            sbScript.Append(";")
            Return sbScript.ToString
        Catch ex As Exception
            Dim msg As String = "CLS_Conf_TransfVirtual.GetUpdateScript: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function
    ''' <summary>
    ''' Permite realizar el update en la base de datos
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Update() As Integer
        ' Follows the same contract as Insert: errors are logged to the console and turned into
        ' -1, and callers must check for that value.
        Try
            Dim strSQL As String
            'Obtiene script
            strSQL = GetUpdateScript()
            'Ejecuta Update
            Return CInt(SqlHelper.ExecuteScalar(strSQL, CONFIG.SystemConnectionString))
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_Conf_TransfVirtual.Update(" & ex.TargetSite.Name & "): " & ex.Message)
            Return -1
        End Try
    End Function

#Region "Select"
    ''' <summary>
    ''' Permite recuperar los datos contenidos en uno de estos objetos
    ''' </summary>
    ''' <param name="Id"></param>
    ''' <remarks></remarks>
    Private Sub getConf_Virtual(ByVal Id As Int32)
        ' The integer Id is concatenated straight into the query, and the two-argument overload
        ' does the reading.
        Dim strSQL As String = "select * from dbConf_TransfVirtual where uid = " & Id
        getConf_Virtual(Id, strSQL)
    End Sub
    ''' <summary>
    ''' Reuses the same loader but matches ucve_bloq instead of uid. When several rows share that
    ''' value, only the first row the query returns is kept, because the loader reads Rows(0) only.
    ''' </summary>
    Private Sub getConf_VirtualFromBookId(ByVal Id As Int32)
        Dim strSQL As String = "select * from dbConf_TransfVirtual where ucve_bloq = " & Id
        getConf_Virtual(Id, strSQL)
    End Sub
    ''' <summary>
    ''' Permite recuperar la información de uno de estos objetos
    ''' </summary>
    ''' <param name="Id"></param>
    ''' <param name="sql"></param>
    ''' <remarks></remarks>
    Private Sub getConf_Virtual(ByVal Id As Int32, ByVal sql As String)
        ' Reads only the first row of the result into the fields. Columns are looked up by name,
        ' so a missing column raises an error that is logged and then raised to the caller.
        Try
            Dim dtrow As DataTable
            'Recupera el registro
            dtrow = SqlHelper.ExecuteDatatable(sql, CONFIG.SystemConnectionString)
            ' With no result or no rows, the method returns without touching any field, so a fresh
            ' object keeps its defaults (UId 0).
            If dtrow Is Nothing OrElse dtrow.Rows.Count = 0 Then Exit Sub

            'Almacena primeramente los valores (tipo: numericos y booleanos, resto: strings)
            '---Numericos
            If Not IsDBNull(dtrow.Rows(0).Item("uid")) Then m_uid = CInt(dtrow.Rows(0).Item("uid"))
            If Not IsDBNull(dtrow.Rows(0).Item("ucve_bloq")) Then m_ucve_bloq = CInt(dtrow.Rows(0).Item("ucve_bloq"))
            '---Varchars
            m_uservidor = dtrow.Rows(0).Item("uservidor").ToString.Trim
            m_uusuario = dtrow.Rows(0).Item("uusuario").ToString.Trim
            m_upassword = dtrow.Rows(0).Item("upassword").ToString.Trim
            m_udatabase = dtrow.Rows(0).Item("udatabase").ToString.Trim
            m_utableschema = dtrow.Rows(0).Item("utableschema").ToString.Trim
            m_utable = dtrow.Rows(0).Item("utable").ToString.Trim
            m_ukeycol = dtrow.Rows(0).Item("ukeycol").ToString.Trim
            m_utabequiv = dtrow.Rows(0).Item("utabequiv").ToString.Trim
            m_ustoredprocedure = dtrow.Rows(0).Item("ustoredprocedure").ToString.Trim

            ' A NULL uavanceact leaves the field's previous value in place, which is 0 on a newly
            ' built object.
            If Not IsDBNull(dtrow.Rows(0).Item("uavanceact")) Then m_uavanceact = CInt(dtrow.Rows(0).Item("uavanceact"))

            '-- Si la columna "Usa EHOBOOK Lite" tiene valores nulos, poner 0
            If IsDBNull(dtrow.Rows(0).Item("uuse_file")) Then
                m_useFile = 0
            Else
                m_useFile = CInt(dtrow.Rows(0).Item("uuse_file"))
            End If

            ' Reads ufile_name and uwork_sheet with an explicit NULL check, so after a load these
            ' fields are never Nothing, even though their declarations have no initializer.
            If IsDBNull(dtrow.Rows(0).Item("ufile_name")) Then
                m_FileName = ""
            Else
                m_FileName = dtrow.Rows(0).Item("ufile_name").ToString.Trim
            End If

            If IsDBNull(dtrow.Rows(0).Item("uwork_sheet")) Then
                m_WorkSheet = ""
            Else
                m_WorkSheet = dtrow.Rows(0).Item("uwork_sheet").ToString.Trim
            End If

            ' ReDim takes the upper bound, so the array has Rows.Count slots. With one row
            ' that is one slot: index 0 holds ukeycol.
            ReDim KeyColNames_(dtrow.Rows.Count - 1)
            Dim i As Integer
            For i = 1 To dtrow.Rows.Count
                KeyColNames_(i - 1) = dtrow.Rows(0).Item("ukeycol").ToString.Trim
            Next

            ' protocolo and service_name are copied without Trim, unlike the other text columns,
            ' so any padding stored in the database is kept.
            If IsDBNull(dtrow.Rows(0).Item("protocolo")) Then
                m_Protocolo = ""
            Else
                m_Protocolo = dtrow.Rows(0).Item("protocolo").ToString
            End If

            ' A NULL puerto or ProveedorBD becomes 0, the same value as the field default.
            If IsDBNull(dtrow.Rows(0).Item("puerto")) Then
                m_Puerto = 0
            Else
                m_Puerto = CInt(dtrow.Rows(0).Item("puerto"))
            End If

            If IsDBNull(dtrow.Rows(0).Item("service_name")) Then
                m_Service_Name = ""
            Else
                m_Service_Name = dtrow.Rows(0).Item("service_name").ToString
            End If

            If IsDBNull(dtrow.Rows(0).Item("ProveedorBD")) Then
                m_ProveedorBD = 0
            Else
                m_ProveedorBD = CInt(dtrow.Rows(0).Item("ProveedorBD"))
            End If

        Catch ex As Exception
            ' Failures are written to the console and then raised to the caller.
            Console.WriteLine("Error en la función CLS_CONF_TRANSFVIRTUAL.getConf_Virtual(" & ex.TargetSite.Name & "): " & ex.Message)
            ' A bare Throw re-raises the original exception with its stack trace, unlike the
            ' script builders, which wrap only the message in a new Exception.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Returns every configuration row whose stored procedure contains the given text, plus a
    ''' computed TipoComprobante column, or Nothing when no row matches. There is no Try block, so
    ''' database errors reach the caller.
    ''' </summary>
    Public Function getConf_VirtualFromProcedure(ByVal Procedure As String) As DataTable
        Dim strSQL As String = String.Empty

        ' Each fragment ends in CR LF, so the statement is sent as several lines; this affects
        ' only readability in logs.
        strSQL += "SELECT *," & vbCr & vbLf
        strSQL += "CASE WHEN" & vbCr & vbLf
        ' SUBSTRING starts at character 23, counting from 1, and runs to the end. For example, a
        ' value made of 22 characters followed by ACREEDOR yields 'ACREEDOR'; any other tail,
        ' including a shorter value, yields 'CLIENTE'.
        strSQL += "SUBSTRING ( USTOREDPROCEDURE ,23 , len(USTOREDPROCEDURE) ) ='PROVEEDOR'" & vbCr & vbLf
        strSQL += "THEN 'PROVEEDOR'" & vbCr & vbLf
        strSQL += "WHEN SUBSTRING ( USTOREDPROCEDURE ,23 , len(USTOREDPROCEDURE) ) ='ACREEDOR'" & vbCr & vbLf
        strSQL += "THEN 'ACREEDOR'" & vbCr & vbLf
        strSQL += "ELSE" & vbCr & vbLf
        strSQL += "'CLIENTE'" & vbCr & vbLf
        strSQL += "END AS TipoComprobante" & vbCr & vbLf
        ' Because the LIKE pattern has % on both sides, the argument can appear anywhere in
        ' USTOREDPROCEDURE, and an empty argument matches every non-NULL value.
        strSQL += "from dbConf_TransfVirtual where USTOREDPROCEDURE like '%" & PROCNASA.Funciones.sqlEscape(Procedure) & "%'"

        Dim dt As DataTable
        dt = SqlHelper.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            Return dt
        Else
            Return Nothing
        End If

    End Function


    ''' <summary>
    ''' The parameters share their names with the private fields and hide them, so this method
    ''' inserts only its arguments; the object's own fields are neither read nor changed.
    ''' </summary>
    Public Function GetInsertScriptOracle(m_uservidor As String, m_uusuario As String, m_upassword As String, m_udatabase As String, m_ustoredprocedure As String,
                                          m_Service_Name As String,
                                          m_Protocolo As String, m_Puerto As String, m_ProveedorBD As String) As Object
        Try
            ' Inserts nine columns, and the omitted ones such as ucve_bloq and utable are left to
            ' the database. Despite the name, the method runs the statement through SqlHelper on
            ' the same system connection string and always returns Nothing.
            Dim sbScript As New System.Text.StringBuilder
            'NOTA: LOS CAMPOS AUTONUMERICOS Y DATE NO SE INCLUYEN ** se puede omitir el uid si es autoincrementable
            sbScript.Append("insert into dbconf_transfvirtual( uservidor, uusuario, upassword, udatabase, ustoredprocedure,service_name,protocolo,puerto,proveedorbd) ")
            sbScript.Append(" values('")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_uservidor))
            sbScript.Append("', '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_uusuario))
            sbScript.Append("', '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_upassword))
            sbScript.Append("', '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_udatabase))
            sbScript.Append("', '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_ustoredprocedure))
            sbScript.Append("','")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_Service_Name))
            sbScript.Append("', '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_Protocolo))
            sbScript.Append("', '")
            ' Unlike GetInsertScript, the port is written here as a quoted string literal;
            ' ProveedorBD is still appended unquoted.
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_Puerto))
            sbScript.Append("', ")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_ProveedorBD))
            sbScript.Append(")")
            Dim sScript = sbScript.ToString
            SqlHelper.ExecuteNonQuery(sScript, CONFIG.SystemConnectionString)
        Catch ex As Exception
            Dim msg As String = "CLS_Conf_TransfVirtual.GetInsertScriptOracle: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Like GetInsertScriptOracle, this method works only from its arguments, which hide the
    ''' same-named fields. It updates nine columns of the row with the given ID, runs the statement
    ''' itself, and returns Nothing.
    ''' </summary>
    Public Function GetUpdateScriptOracle(m_uservidor As String, m_uusuario As String, m_upassword As String, m_udatabase As String, m_ustoredprocedure As String,
                                          m_Service_Name As String,
                                          m_Protocolo As String, m_Puerto As String, m_ProveedorBD As String, ID As Integer) As Object
        Try
            Dim sbScript As New System.Text.StringBuilder
            sbScript.Append("update dbCONF_TRANSFVIRTUAL ")

            sbScript.Append("set uservidor = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_uservidor))
            sbScript.Append("', uusuario = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_uusuario))
            sbScript.Append("', upassword = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_upassword))
            sbScript.Append("', udatabase = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_udatabase))
            sbScript.Append("', ustoredprocedure = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_ustoredprocedure))
            sbScript.Append("', service_name = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_Service_Name))
            sbScript.Append("', protocolo = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_Protocolo))
            sbScript.Append("', puerto = '")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_Puerto))
            sbScript.Append("', ProveedorBD = ")
            sbScript.Append(PROCNASA.Funciones.sqlEscape(m_ProveedorBD))
            ' In the format string, {1} is filled with ID, the second argument after the format
            ' text, producing for example " where UID=7;".
            sbScript.Append(String.Format(" where UID={1};", m_ustoredprocedure, ID))
            Dim sScript = sbScript.ToString
            SqlHelper.ExecuteNonQuery(sScript, CONFIG.SystemConnectionString)
        Catch ex As Exception
            Dim msg As String = "CLS_Conf_TransfVirtual.GetUpdateScriptOracle: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return Nothing
    End Function
#End Region
#Region "Delete"
    ''' <summary>
    ''' Permite eliminar el registro indicado
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Delete(ID As Integer) As Integer
        ' Deletes the row by uid and, like Insert and Update, logs any error and returns -1
        ' instead of raising it.
        Try
            Dim strSQL As String
            'Obtiene script
            strSQL = "delete dbCONF_TRANSFVIRTUAL where UID = " & ID
            'Ejecuta Delete
            Return CInt(SqlHelper.ExecuteScalar(strSQL, CONFIG.SystemConnectionString))
        Catch ex As Exception
            Console.WriteLine("Error en la función Delete(" & ex.TargetSite.Name & "): " & ex.Message)
            Return -1
        End Try
    End Function
#End Region
    ''' <summary>
    ''' Obtiene la configuración a partir del Id del Libro
    ''' </summary>
    ''' <param name="bookId">Id del Libro</param>
    ''' <remarks></remarks>
    Public Overloads Shared Function getObjectFromBookId(ByVal bookId As Int32) As CLS_Conf_TransfVirtual
        ' Always returns an object, even when no row has that ucve_bloq. Callers can tell the
        ' empty case by UId still being 0.
        Dim conf As New CLS_Conf_TransfVirtual
        conf.getConf_VirtualFromBookId(bookId)
        Return conf
    End Function
    ''' <summary>
    ''' Busca de acuerdo a Parámetros suministrados. si un parámetro esta vacío no es tomado en cuenta
    ''' </summary>
    ''' <param name="Conf"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Shared Function findBy(ByVal Conf As CLS_Conf_TransfVirtual) As CLS_Conf_TransfVirtual()
        ' Setting the function's return name to Nothing means the early exit, an empty result and
        ' a caught error all return Nothing rather than an empty array.
        Dim strCondicion As String = ""
        findBy = Nothing
        Try
            'Si el objeto es inválido..
            If Conf Is Nothing Then
                Console.WriteLine("El objeto que se recibió no contiene referencia a objeto Conf_TransfVirtual")
                Exit Function
            End If
            ' A fresh object supplies the default of each property. Any property of Conf still at
            ' its default (0 for numbers, "" for text) is treated as "not given" and added to no
            ' condition.
            Dim confNew As New CLS_Conf_TransfVirtual

            '--Construyendo condicion de busqueda
            If Not (Conf.UAvanceAct = confNew.UAvanceAct) Then
                If strCondicion.Trim = String.Empty Then
                    strCondicion &= "uavanceact = " & Conf.UAvanceAct
                Else
                    strCondicion &= " and uavanceact = " & Conf.UAvanceAct
                End If
            End If

            If Not (Conf.UCve_bloq = confNew.UCve_bloq) Then
                If strCondicion.Trim = String.Empty Then
                    strCondicion &= "ucve_bloq = " & Conf.UCve_bloq
                Else
                    strCondicion &= " and ucve_bloq = " & Conf.UCve_bloq
                End If
            End If

            If Conf.UDatabase <> confNew.UDatabase Then
                If strCondicion.Trim = String.Empty Then
                    strCondicion &= "udatabase = '" & PROCNASA.Funciones.sqlEscape(Conf.UDatabase) & "'"
                Else
                    strCondicion &= " and udatabase = '" & PROCNASA.Funciones.sqlEscape(Conf.UDatabase) & "'"
                End If
            End If

            ' Because uid 0 equals the default, it can never be searched for, and the same holds
            ' for every numeric filter here.
            If Not (Conf.UId = confNew.UId) Then
                If strCondicion.Trim = String.Empty Then
                    strCondicion &= "uid = " & Conf.UId
                Else
                    strCondicion &= " and uid = " & Conf.UId
                End If
            End If

            If Conf.UKeyCol <> confNew.UKeyCol Then
                If strCondicion.Trim = String.Empty Then
                    strCondicion &= "ukeycol = '" & PROCNASA.Funciones.sqlEscape(Conf.UKeyCol) & "'"
                Else
                    strCondicion &= " and ukeycol = '" & PROCNASA.Funciones.sqlEscape(Conf.UKeyCol) & "'"
                End If
            End If

            If Conf.UPassword <> confNew.UPassword Then
                If strCondicion.Trim = String.Empty Then
                    strCondicion &= "upassword = '" & PROCNASA.Funciones.sqlEscape(Conf.UPassword) & "'"
                Else
                    strCondicion &= " and upassword = '" & PROCNASA.Funciones.sqlEscape(Conf.UPassword) & "'"
                End If
            End If

            If Conf.UServidor <> confNew.UServidor Then
                If strCondicion.Trim = String.Empty Then
                    strCondicion &= "uservidor = '" & PROCNASA.Funciones.sqlEscape(Conf.UServidor) & "'"
                Else
                    strCondicion &= " and uservidor = '" & PROCNASA.Funciones.sqlEscape(Conf.UServidor) & "'"
                End If
            End If

            If Conf.UStoredProcedure <> confNew.UStoredProcedure Then
                If strCondicion.Trim = String.Empty Then
                    strCondicion &= "ustoredprocedure = '" & PROCNASA.Funciones.sqlEscape(Conf.UStoredProcedure) & "'"
                Else
                    strCondicion &= " and ustoredprocedure = '" & PROCNASA.Funciones.sqlEscape(Conf.UStoredProcedure) & "'"
                End If
            End If

            If Conf.UTabEquiv <> confNew.UTabEquiv Then
                If strCondicion.Trim = String.Empty Then
                    strCondicion &= "utabequiv = '" & PROCNASA.Funciones.sqlEscape(Conf.UTabEquiv) & "'"
                Else
                    strCondicion &= " and utabequiv = '" & PROCNASA.Funciones.sqlEscape(Conf.UTabEquiv) & "'"
                End If
            End If

            If Conf.UTable <> confNew.UTable Then
                If strCondicion.Trim = String.Empty Then
                    strCondicion &= "utable = '" & PROCNASA.Funciones.sqlEscape(Conf.UTable) & "'"
                Else
                    strCondicion &= " and utable = '" & PROCNASA.Funciones.sqlEscape(Conf.UTable) & "'"
                End If
            End If

            If Conf.UTableSchema <> confNew.UTableSchema Then
                If strCondicion.Trim = String.Empty Then
                    strCondicion &= "utableschema = '" & PROCNASA.Funciones.sqlEscape(Conf.UTableSchema) & "'"
                Else
                    strCondicion &= " and utableschema = '" & PROCNASA.Funciones.sqlEscape(Conf.UTableSchema) & "'"
                End If
            End If

            If Conf.UUsuario <> confNew.UUsuario Then
                If strCondicion.Trim = String.Empty Then
                    strCondicion &= "uusuario = '" & PROCNASA.Funciones.sqlEscape(Conf.UUsuario) & "'"
                Else
                    strCondicion &= " and uusuario = '" & PROCNASA.Funciones.sqlEscape(Conf.UUsuario) & "'"
                End If
            End If
            ' A Visual Basic = or <> between strings treats Nothing and "" as equal, so a
            ' Protocolo or Service_Name left as Nothing or set to "" adds no condition.
            If (Conf.Protocolo <> confNew.Protocolo) Then
                If strCondicion.Trim = String.Empty Then
                    strCondicion &= "protocolo = '" & PROCNASA.Funciones.sqlEscape(Conf.Protocolo) & "'"
                Else
                    strCondicion &= " and protocolo = '" & PROCNASA.Funciones.sqlEscape(Conf.Protocolo) & "'"
                End If
            End If
            If (Conf.Puerto <> confNew.Puerto) Then
                If strCondicion.Trim = String.Empty Then
                    strCondicion &= "puerto = " & Conf.Puerto
                Else
                    strCondicion &= " and puerto = " & Conf.Puerto
                End If
            End If

            If (Conf.Service_Name <> confNew.Service_Name) Then
                If strCondicion.Trim = String.Empty Then
                    strCondicion &= "service_name = '" & PROCNASA.Funciones.sqlEscape(Conf.Service_Name) & "'"
                Else
                    strCondicion &= " and service_name = '" & PROCNASA.Funciones.sqlEscape(Conf.Service_Name) & "'"
                End If
            End If
            If Not (Conf.ProveedorBD = confNew.ProveedorBD) Then
                If strCondicion.Trim = String.Empty Then
                    strCondicion &= "ProveedorBD = " & Conf.ProveedorBD
                Else
                    strCondicion &= " and ProveedorBD = " & Conf.ProveedorBD
                End If
            End If
            ' When no property differs from the defaults, no WHERE is added and the query returns
            ' every uid in the table.
            If strCondicion.Trim <> String.Empty Then
                strCondicion = " where " & strCondicion
            End If
            Dim strSQL As String = "select uid from dbConf_TransfVirtual " & strCondicion & " order by uid"
            Dim dtConf As DataTable

            dtConf = SqlHelper.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)
            If Not dtConf Is Nothing AndAlso dtConf.Rows.Count > 0 Then
                Dim confs() As CLS_Conf_TransfVirtual
                ' ReDim with upper bound -1 creates a zero-length array, so the ReDim Preserve
                ' below grows it by exactly one slot per row.
                ReDim confs(-1)
                Dim row As DataRow
                For Each row In dtConf.Rows
                    ReDim Preserve confs(confs.Length)
                    ' Each uid is loaded through the Id constructor, which runs one more select
                    ' per matching row; results keep the ascending uid order of the query.
                    confs(confs.Length - 1) = New CLS_Conf_TransfVirtual(CInt(row.Item("uid")))
                Next
                Return confs
            End If
        Catch ex As Exception
            ' Errors are only written to the console. The function then returns Nothing, the same
            ' result as finding no rows.
            Console.WriteLine("Error en la función CLS_CONF_TRANSFVIRTUAL.FindBy(" & ex.TargetSite.Name & "): " & ex.Message)
        End Try
    End Function
End Class
End Namespace
