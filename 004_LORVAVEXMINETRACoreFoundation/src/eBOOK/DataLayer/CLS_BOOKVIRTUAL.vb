' Keeps "virtual books" in step with an outside source: header tables in the system SQL Server
' database that mirror a SQL Server table, an Oracle table, or an Excel, Access or DBF file. An
' instance is loaded from a book id, or filled through its properties. It can then either create
' the book's template, configuration rows and tables in one transaction, or generate a per-book
' stored procedure that merges the source into the header table. The shared members either run
' that procedure, or sync from a file by building one transactional batch of updates, inserts and
' deletes matched on the configured key columns.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL
Imports System.IO
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.DataLayer
Imports SpreadsheetGear
Imports System.Text
Imports System.Data.SqlClient
Imports LORVAVEX.Kernel
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess
Imports Oracle.ManagedDataAccess.Client

Namespace eBOOK.DataLayer

    ''' <summary>
    ''' Holds the configuration of one virtual book. Instance methods read the four fields below.
    ''' The shared methods take the same data as parameters, or build their own instance from a book
    ''' id.
    ''' </summary>
    Public Class CLS_BookVirtual

        ''' <summary>
        ''' Book record. Its Id, TemplateId, Name and HeaderTableName name the procedure and tables
        ''' that are generated or updated, and fill the CVE_BLOQ values written into them.
        ''' </summary>
        Private m_Book As CLS_BookInfo
        ''' <summary>
        ''' One entry per key column. Element 0 also carries everything about the source: server,
        ''' user, password, database, Oracle protocol/port/service, table and schema, file name and
        ''' worksheet. Every method that reaches the source reads it from element 0 only.
        ''' </summary>
        Private m_KeyCols() As CLS_Conf_TransfVirtual
        ''' <summary>
        ''' Column layout used by the file sync. It holds parallel arrays ColumnName, ColumnCode,
        ''' ColumnType and IncludeColumn, all read at the same index.
        ''' </summary>
        Private m_ColConf As CLS_FILE_VIRTUAL_CNF_DATA
        ''' <summary>
        ''' Field definitions consumed only by CreateVirtualBook. Nothing in this class fills it, so
        ''' callers must assign it through the property first.
        ''' </summary>
        Private m_FieldConfigurations As List(Of CLS_FileVirtualConf)
        Public Property Book As CLS_BookInfo
            Get
                Return m_Book
            End Get
            Set(ByVal Value As CLS_BookInfo)
                m_Book = Value
            End Set
        End Property

        ''' <summary>
        ''' CreateVirtualBook overwrites UCve_bloq on each element it gets from this array with the
        ''' newly created book id.
        ''' </summary>
        Public Property KeyCols() As CLS_Conf_TransfVirtual()
            Get
                Return m_KeyCols
            End Get
            Set(ByVal Value() As CLS_Conf_TransfVirtual)
                m_KeyCols = Value
            End Set
        End Property

        Public Property ColConf As CLS_FILE_VIRTUAL_CNF_DATA
            Get
                Return m_ColConf
            End Get
            Set(ByVal Value As CLS_FILE_VIRTUAL_CNF_DATA)
                m_ColConf = Value
            End Set
        End Property
        Public Property FieldConfigurations As List(Of CLS_FileVirtualConf)
            Get
                Return m_FieldConfigurations
            End Get
            Set(ByVal Value As List(Of CLS_FileVirtualConf))
                m_FieldConfigurations = Value
            End Set
        End Property

        ''' <summary>
        ''' Leaves every field Nothing. Callers must assign Book, KeyCols and FieldConfigurations
        ''' before CreateVirtualBook. GenerateStoredProcedure checks Book and KeyCols itself and
        ''' returns -1 when either is missing.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Loads book, key columns and column configuration from the database. It throws instead of
        ''' returning a partly filled object.
        ''' </summary>
        Public Sub New(ByVal BookId As Integer)
            GetBookVirtualConf(BookId)
        End Sub

        ''' <summary>
        ''' Fills m_Book, m_KeyCols and m_ColConf in that order, because the column configuration
        ''' needs the loaded book's Id, TemplateId and Name. Each failure raises an Exception: a
        ''' non-positive BookId, a book whose Id comes back 0 or less, and a key-column lookup that
        ''' returns Nothing or an empty array.
        ''' </summary>
        Private Sub GetBookVirtualConf(ByVal BookId As Integer)

            '----------------------------------------------------------------------------
            'Pienso que debe ser obligatorio que se reciba el parámetro del book virtual
            'Pero si no se puede hago una variación para que no sea obligatorio
            If BookId > 0 Then

                Dim Book As New CLS_Conf_Bloq
                Dim KeyCol As CLS_Conf_TransfVirtual

                m_Book = Book.GetBook(BookId)
                If m_Book.Id > 0 Then
                    KeyCol = New CLS_Conf_TransfVirtual
                    KeyCol.UCve_bloq = BookId
                    ' The probe object carries only UCve_bloq, so the lookup is filtered by this
                    ' book id.
                    m_KeyCols = CLS_Conf_TransfVirtual.findBy(KeyCol)

                    If m_KeyCols Is Nothing OrElse Not (m_KeyCols.Length > 0) Then
                        Throw New Exception("No encuentro la configuración de la llave de este book virtual.")
                    End If
                    'Se agrega el código de la configuración del archivo virtual
                    m_ColConf = New CLS_FILE_VIRTUAL_CNF_DATA(m_Book.Id, m_Book.TemplateId, m_Book.Name.Trim())
                Else
                    Throw New Exception("No encuentro la Información del book solicitado en Conf_bloq.")
                End If

            Else
                Throw New Exception("No recibí el parámetro de book para poder obtener la configuración.")
            End If
        End Sub
        ''' <summary>
        ''' Builds the T-SQL text of usp_CLS_ACTUALIZA_&lt;HeaderTableName&gt; and runs it as CREATE
        ''' or ALTER. The text comes from the destination table's columns, the source table's
        ''' columns and the key columns. It then records the procedure name in dbCONF_TRANSFVIRTUAL.
        ''' On success it returns the row count from that last UPDATE. Most failures write a console
        ''' message and return -1, and exceptions are reported in a message box.
        ''' </summary>
        Public Function GenerateStoredProcedure() As Integer
            '------------------------------------------------------------------
            'FUNCION: 	GenerateStoredProcedure
            'DESCRIPCION:	Esta función REGRESA un valor entero que indica si se 
            '               genero o no el procedimiento de actualización de datos
            '               automática para un BOOK Virtual. 
            '               si es el valor 0 entonces se generó de forma correcta, 
            '               en caso que regrese el valor -1 entonces no se pudo 
            '               generar el procedimiento.
            'PARAMETROS:    NO RECIBE NINGUN PARAMETRO
            'CREACION:	    19/SEP/2007
            '------------------------------------------------------------------

            '*************************************************************************************
            'SECCION DE VARIABLES
            '*************************************************************************************
            Dim strSQL As String '-- Variable para formar la consulta a tabla de campos

            'Variables para el acceso a datos
            Dim dtTableColumns As DataTable '-- Datatable que regresa la consulta que obtiene los campos de la tabla destino.
            Dim dtOrigenColumns As DataTable '-- Datatable con los campos de la tabla origen.
            Dim SQLConnString As String '-- Varible para formar el Connection String de una base de datos de SqlServer
            Dim ORAConnString As String '-- Varible para formar el Connection String de una base de datos de ORACLE
            Dim dr() As DataRow 'Objeto para el cursor donde obtendre los datos del query
            Dim ColName As String
            Dim ColType As String
            Dim ColComplete As String

            'Variables parar el Objeto SQLScript
            Dim udKeyColumns As String = ""
            Dim udWhere As String = ""

            Dim udFixedFields As String = ""

            'Variables que contienen los campos que vienen del origen
            Dim udcolumns As String = ""
            Dim udUpdateEqual As String = ""

            'Variables para Ordenar las llaves
            Dim udInsertValues As String = ""

            'Variables para el Insert From solo de los Fields que vien de Origen
            Dim udOrigenSelect As String = ""
            Dim udOrigenInsert As String = ""
            Dim udOrigenValues As String = ""
            Dim udOrigenWhere As String = ""

            Dim udScript As String = ""
            Dim udProcedimiento2 As String = ""

            Dim udUpdateTableSQL As String
            Dim retval As Integer
            Dim Update As Boolean = False

            Dim SGdataType As String = ""
            Dim BaseOrigenTipo As String = String.Empty

            '*************************************************************************************
            'SECCION DE CODIGO
            '*************************************************************************************
            Try

                'Verifico que tenga toda la información necesaria
                If Not m_Book Is Nothing AndAlso m_Book.Id > 0 Then

                    If Not m_KeyCols Is Nothing AndAlso m_KeyCols.Length > 0 Then

                        'Obtengo y Agrego los Fields de la tabla de detalle
                        dtTableColumns = GetTableColumns(m_Book.HeaderTableName, CONFIG.SystemConnectionString)

                        If Not dtTableColumns Is Nothing Then

                            'Se puede ejecutar desde un Servidor Sql ó Desde un Servidor Oracle
                            'con la configuración de la conexión ejecuto el query para obtener los datos del 
                            'archivo origen.
                            If Not m_KeyCols(0) Is Nothing Then
                                ' Everything inside this With block, including the generated
                                ' script, reads connection data, source table, schema and the
                                ' delete-test key column from the first key entry only.
                                With m_KeyCols(0)
                                    'Verifico la información de la primera conexión para obtener los
                                    'campos de la tabla origen

                                    If .UServidor.Trim <> "" AndAlso .UUsuario.Trim <> "" AndAlso .UPassword.Trim <> "" AndAlso .UDatabase.Trim <> "" Then

                                        ' Provider choice: SQL Server when Protocolo and
                                        ' Service_Name are empty and Puerto is 0. Any of the three
                                        ' being set selects Oracle. BaseOrigenTipo records the
                                        ' choice for the script branches below.
                                        If String.IsNullOrEmpty(.Protocolo) AndAlso String.IsNullOrEmpty(.Service_Name) AndAlso .Puerto = 0 Then
                                            SQLConnString = _
                                                    "server=" & .UServidor & _
                                                    ";uid=" & .UUsuario & _
                                                    ";pwd=" & .UPassword & _
                                                    ";database=" & .UDatabase

                                            ' The source columns are read from the source server's
                                            ' own INFORMATION_SCHEMA, with the same shared query
                                            ' used for the destination.
                                            dtOrigenColumns = GetTableColumns(.UTable, SQLConnString)
                                            BaseOrigenTipo = "SQLSERVER"
                                        Else
                                            ' The Oracle descriptor is built from protocol, host,
                                            ' port and service name, with a 60-second connection
                                            ' timeout.
                                            ORAConnString = String.Format("Data Source=(DESCRIPTION=(ADDRESS=(PROTOCOL={0})(HOST={1})(PORT={2}))(CONNECT_DATA=(SERVICE_NAME={3})));User Id = {4}; Password = {5}; Connection Timeout=60; ", .Protocolo, .UServidor, .Puerto, .Service_Name, .UUsuario, .UPassword)
                                            Dim Dbif As New OracleConnection(ORAConnString)
                                            Dbif.Open()
                                            Dim dataAdapter As OracleDataAdapter
                                            ' The table owner is taken to be the connecting user.
                                            ' Of the returned columns, only COLUMN_NAME is
                                            ' consulted later, through ColumnExists.
                                            dataAdapter = New Oracle.ManagedDataAccess.Client.OracleDataAdapter("SELECT COLUMN_NAME,DATA_TYPE,DATA_LENGTH FROM all_tab_columns WHERE OWNER=:pOwner AND TABLE_NAME=:pTable", Dbif)
                                            dataAdapter.SelectCommand.Parameters.Add(New OracleParameter("pOwner", .UUsuario))
                                            dataAdapter.SelectCommand.Parameters.Add(New OracleParameter("pTable", .UTable))
                                            Dim dset As DataSet
                                            dset = New DataSet
                                            dataAdapter.Fill(dset, "ColumnasOrigen")

                                            ' Tables(0) is the "ColumnasOrigen" table that Fill
                                            ' just created in the new DataSet.
                                            dtOrigenColumns = dset.Tables(0)
                                            BaseOrigenTipo = "ORACLE"
                                            Dbif.Close()
                                        End If

                                        If Not dtOrigenColumns Is Nothing Then

                                            'Creando el Indice de Transfgral
                                            udUpdateTableSQL = "IDX_" & m_Book.HeaderTableName

                                            ' For each configured key column this loop builds the
                                            ' key WHERE clause and a column list. Blank key names
                                            ' are skipped.
                                            For Each KeyColumn As CLS_Conf_TransfVirtual In m_KeyCols

                                                '***********************
                                                'Construllendo tanto los script del Procedimiento de Actualización
                                                'de tablas como del Indice a crear
                                                '***********************
                                                udKeyColumns = KeyColumn.UKeyCol
                                                If Not udKeyColumns.Trim = String.Empty Then

                                                    'extraiga la información de la tabla destino
                                                    dr = dtTableColumns.Select("COLUMN_NAME = '" & _
                                                              udKeyColumns.Trim() & "'", "", _
                                                              DataViewRowState.CurrentRows)

                                                    ' One key column absent from the destination table
                                                    ' aborts generation with -1 before any SQL is run.
                                                    If dr.Length > 0 Then

                                                        'SECCION DE ASIGNACION DE CAMPOS
                                                        SGdataType = UCase(dr(0)("DATA_TYPE").ToString.Trim())

                                                        ' Construyendo Índice de campos de detalle
                                                        udUpdateTableSQL += "_" & udKeyColumns.Trim

                                                        ' SECCION DE ASIGNACION DE CAMPOS

                                                        udcolumns += "[" & udKeyColumns.Trim() & "], "
                                                        ' Only CHAR, NVARCHAR and NCHAR keys are compared
                                                        ' trimmed. For example, NCHAR key CODE gives
                                                        ' "RTRIM([CODE]) = RTRIM(@CODE) AND ", while INT key
                                                        ' ID gives "[ID] = @ID AND ".
                                                        If SGdataType = "CHAR" Or SGdataType = "NVARCHAR" Or SGdataType = "NCHAR" Then
                                                            udWhere += "RTRIM([" & KeyColumn.UKeyCol & "]) = RTRIM(@" & KeyColumn.UKeyCol & ") AND "
                                                        Else
                                                            udWhere += "[" & KeyColumn.UKeyCol & "] = @" & KeyColumn.UKeyCol & " AND "
                                                        End If

                                                    Else
                                                        Console.WriteLine("Una de las columnas no se encuentran en el book Destino.")
                                                        Return -1
                                                    End If

                                                End If

                                            Next

                                            ' Drops the trailing "AND " and ", ". For keys A and
                                            ' B, "[A] = @A AND [B] = @B AND " becomes "[A] = @A
                                            ' AND [B] = @B ". If every key name was blank, both
                                            ' strings are empty, Mid receives a negative length
                                            ' and raises an exception, which the Catch block
                                            ' handles.
                                            udWhere = Mid(udWhere, 1, udWhere.Length - 4)
                                            udcolumns = Mid(udcolumns, 1, udcolumns.Length - 2)

                                            '*************************************************************************************
                                            'Construyendo Store Procedure
                                            '*************************************************************************************

                                            If dtTableColumns.Rows.Count > 0 Then

                                                Dim ValoresDeclarados As String = ""
                                                ' Whatever column comes first in the destination
                                                ' metadata rows serves as the row counter in
                                                ' @primeraAct and as the "no match" probe in the
                                                ' cursor's LEFT JOIN.
                                                Dim columnaEncabezadoActualizacion As String = dtTableColumns.Rows(0)("COLUMN_NAME").ToString.Trim

                                                ' A destination column is copied only when it passes
                                                ' three tests: its type is in the list below, it is
                                                ' not a reserved name, and a column of that name
                                                ' exists in the source. Every text fragment is
                                                ' appended in the same iteration, so all lists share
                                                ' one column order.
                                                For Each colRow As DataRow In dtTableColumns.Rows

                                                    '*************************************************
                                                    'Depuración de las columnas que vienen del Origen
                                                    '*************************************************
                                                    ColType = colRow("DATA_TYPE").ToString.Trim
                                                    ColName = colRow("COLUMN_NAME").ToString.Trim


                                                    ' Types outside this list, for example text or
                                                    ' uniqueidentifier, are left out of the procedure
                                                    ' entirely. So are their values, which are therefore
                                                    ' never copied from the source.
                                                    If UCase(ColType) = "CHAR" Or _
                                                    ColType.Trim.ToUpper = "VARCHAR" Or _
                                                    UCase(ColType) = "NVARCHAR" Or _
                                                    UCase(ColType) = "NCHAR" Or _
                                                    UCase(ColType) = "INT" Or _
                                                    UCase(ColType) = "FLOAT" Or _
                                                    UCase(ColType) = "BIGINT" Or _
                                                    UCase(ColType) = "SMALLINT" Or _
                                                    UCase(ColType) = "DATETIME" Or _
                                                    UCase(ColType) = "SMALLDATETIME" Or _
                                                    UCase(ColType) = "NUMERIC" Or _
                                                    UCase(ColType) = "DECIMAL" Or _
                                                    UCase(ColType) = "BINARY" Or _
                                                    UCase(ColType) = "BIT" Or _
                                                    UCase(ColType) = "MONEY" Or _
                                                    UCase(ColType) = "REAL" Or _
                                                    UCase(ColType) = "SMALLDATETIME" Or _
                                                    UCase(ColType) = "SMALLMONEY" Then

                                                        ' Verificando que el campo no sea palabra reservada el campo
                                                        If Not Functions.isReservedName(ColName) Then

                                                            ' Verificar si la columna existe en el archivo que carga.
                                                            If ColumnExists(ColName, dtOrigenColumns) Then

                                                                '*************************************************************************************
                                                                'SECCION DE EXTRACCION DE LOS CAMPOS
                                                                'Aquí se extraen los DataType y se generan las variables necesarias
                                                                'para generar el SP
                                                                '*************************************************************************************

                                                                If Not IsDBNull(colRow("CHARACTER_MAXIMUM_LENGTH")) AndAlso (UCase(ColType) = "CHAR" Or UCase(ColType) = "NCHAR" Or UCase(ColType) = "NVARCHAR" Or UCase(ColType) = "VARCHAR") Then

                                                                    '*******************************************************
                                                                    'SE TOMAN LOS CAMPOS CON LONGITUD SON LOS CARACTERES
                                                                    '*******************************************************
                                                                    If IsNumeric(colRow("CHARACTER_MAXIMUM_LENGTH")) AndAlso Not CInt(colRow("CHARACTER_MAXIMUM_LENGTH")) < -1 Then
                                                                        'Sección de EndCampos
                                                                        udOrigenSelect = udOrigenSelect & "@" & colRow("COLUMN_NAME").ToString.Trim & ","
                                                                        udOrigenInsert = udOrigenInsert & "[" & colRow("COLUMN_NAME").ToString.Trim & "],"
                                                                        ColComplete = colRow("CHARACTER_MAXIMUM_LENGTH")
                                                                        'Sección de declaraciones
                                                                        ValoresDeclarados = ValoresDeclarados & "DECLARE @" & colRow("COLUMN_NAME").ToString.Trim & " " & ColType & _
                                                                                          "(" & _
                                                                                          If(ColComplete = -1, "MAX", ColComplete) & _
                                                                                          ")" & vbNewLine

                                                                        'Sección de la actualización
                                                                        udFixedFields = udFixedFields & "RTRIM([" & colRow("COLUMN_NAME").ToString.Trim & "])" & ","
                                                                        ' String values are right-trimmed both when they are
                                                                        ' written by UPDATE and when they are written by
                                                                        ' INSERT.
                                                                        udUpdateEqual = udUpdateEqual & "[" & colRow("COLUMN_NAME").ToString.Trim & "] = RTRIM(@" & colRow("COLUMN_NAME").ToString.Trim & "),"

                                                                        'Sección de insert
                                                                        udInsertValues = udInsertValues & "RTRIM(@" & colRow("COLUMN_NAME").ToString.Trim & ")" & ","

                                                                        'Sección de Origen
                                                                        udOrigenValues = udOrigenValues & "RTRIM(ORIGEN.[" & colRow("COLUMN_NAME").ToString.Trim & "])" & ","
                                                                        ' The join predicate treats two trimmed strings as
                                                                        ' equal under Modern_Spanish_CI_AS (case- and
                                                                        ' accent-insensitive), and also treats two NULLs as
                                                                        ' equal. Without the IS NULL pair, rows holding
                                                                        ' NULLs would never match and would be reprocessed
                                                                        ' on every run.
                                                                        udOrigenWhere = udOrigenWhere & "(RTRIM(ORIGEN.[" & colRow("COLUMN_NAME").ToString.Trim & "]) COLLATE Modern_Spanish_CI_AS = " & _
                                                                        "RTRIM(DESTINO.[" & colRow("COLUMN_NAME").ToString.Trim & "]) OR (ORIGEN.[" & colRow("COLUMN_NAME").ToString.Trim & "] IS NULL AND DESTINO.[" & colRow("COLUMN_NAME").ToString.Trim & "] IS NULL)) AND "

                                                                    End If

                                                                Else

                                                                    '*******************************************************
                                                                    'SE TOMAN LOS CAMPOS SIN LONGITUD, TIPOS SQL NUMERICOS
                                                                    '*******************************************************

                                                                    'Sección de EndCampos
                                                                    udOrigenSelect = udOrigenSelect & "@" & colRow("COLUMN_NAME").ToString.Trim & ","
                                                                    udOrigenInsert = udOrigenInsert & "[" & colRow("COLUMN_NAME").ToString.Trim & "],"
                                                                    ColComplete = 0
                                                                    'Sección de declaraciones
                                                                    ValoresDeclarados = ValoresDeclarados & "DECLARE @" & colRow("COLUMN_NAME").ToString.Trim & " " & ColType & vbNewLine

                                                                    'Sección de la actualización
                                                                    udFixedFields = udFixedFields & "[" & colRow("COLUMN_NAME").ToString.Trim & "]" & ","
                                                                    udUpdateEqual = udUpdateEqual & "[" & colRow("COLUMN_NAME").ToString.Trim & "] = @" & colRow("COLUMN_NAME").ToString.Trim & ","

                                                                    'Sección de insert
                                                                    udInsertValues = udInsertValues & "@" & colRow("COLUMN_NAME").ToString.Trim & ","

                                                                    'Sección de Origen
                                                                    udOrigenValues = udOrigenValues & "ORIGEN.[" & colRow("COLUMN_NAME").ToString.Trim & "]" & ","
                                                                    ' The same match-or-both-NULL test as the string
                                                                    ' branch, with plain equality and no collation.
                                                                    udOrigenWhere = udOrigenWhere & "(ORIGEN.[" & colRow("COLUMN_NAME").ToString.Trim & "] " & " = DESTINO.[" & colRow("COLUMN_NAME").ToString.Trim & "] OR (ORIGEN.[" & colRow("COLUMN_NAME").ToString.Trim & "] IS NULL AND DESTINO.[" & colRow("COLUMN_NAME").ToString.Trim & "] IS NULL)) AND "

                                                                End If
                                                                '*************************************************************************************
                                                            End If

                                                        End If

                                                    End If
                                                Next

                                                'Dejando solo las comas donde corresponde.
                                                udOrigenSelect = Mid(udOrigenSelect, 1, udOrigenSelect.Length - 1)
                                                udFixedFields = Mid(udFixedFields, 1, udFixedFields.Length - 1)
                                                ' These six trailing values line up with CVE_BLOQ,
                                                ' FHA_ALTA, USUARIO, NUM_DOC, ESTATUS_ACT and
                                                ' CONT_ENC in the cursor INSERT. NUM_DOC takes the
                                                ' running @nuevofolio.
                                                udInsertValues = udInsertValues & CStr(m_Book.Id) & ",getdate(),'" & gUsuario.Iniciales & "', @nuevofolio, 1, 1"
                                                ' udUpdateEqual still ends with a comma here, so the
                                                ' suffix completes the SET list, and every row
                                                ' updated through the procedure gets ESTATUS_ACT =
                                                ' 1.
                                                udUpdateEqual += " ESTATUS_ACT = 1"
                                                udOrigenValues = Mid(udOrigenValues, 1, udOrigenValues.Length - 1)

                                                'Quitando el último and
                                                udOrigenWhere = Mid(udOrigenWhere, 1, udOrigenWhere.Length - 4)

                                                ' The existence check runs against the system
                                                ' database and returns 1 or 0. It decides whether
                                                ' the script below issues ALTER or CREATE, so
                                                ' running generation a second time redefines the
                                                ' procedure instead of failing.
                                                strSQL = "IF OBJECT_ID('dbo.usp_CLS_ACTUALIZA_" & m_Book.HeaderTableName & "') IS NOT NULL " & vbNewLine
                                                strSQL += "select 1 as Respuesta; else select 0 as Respuesta;"
                                                retval = CType(SqlHelper.ExecuteScalar(strSQL, CONFIG.SystemConnectionString), Integer)
                                                If retval = 1 Then
                                                    udProcedimiento2 = "ALTER PROCEDURE [dbo].[usp_CLS_ACTUALIZA_" & m_Book.HeaderTableName & "] " & vbNewLine
                                                    Update = True
                                                Else
                                                    udProcedimiento2 = "CREATE PROCEDURE [dbo].[usp_CLS_ACTUALIZA_" & m_Book.HeaderTableName & "] " & vbNewLine
                                                    Update = False
                                                End If

                                                udScript = "SET ANSI_NULLS ON" & vbCrLf & "GO" & vbCrLf
                                                udScript += "SET ANSI_WARNINGS ON" & vbCrLf & "GO" & vbCrLf
                                                udScript = "-- Author:" & vbTab & vbTab & "Ing. Luis Romero" & vbNewLine
                                                udScript = udScript + "-- Create date: " & Now & vbNewLine
                                                udScript = udScript + "-- Description:" & vbTab & "Procedimiento de actualización de Books Virtuales" & vbNewLine
                                                udScript = udScript + "-- Clase/Modulo: " & "CLS_ACTUALIZABOOKVIRTUAL" & vbNewLine
                                                udScript = udScript + "-- =============================================" & vbNewLine
                                                udScript = udScript + udProcedimiento2
                                                ' Callers must pass both parameters by these names;
                                                ' UpdateBookVirtual does so.
                                                udScript = udScript + "@cve_bloq int, @folioAct int" & vbNewLine
                                                udScript = udScript + "AS" & vbNewLine
                                                udScript = udScript + "BEGIN" & vbNewLine
                                                udScript = udScript + "-- SET NOCOUNT ON added to prevent extra result sets from" & vbNewLine
                                                udScript = udScript + "-- interfering with SELECT statements." & vbNewLine
                                                udScript = udScript + "SET NOCOUNT ON;" & vbNewLine
                                                udScript = udScript + "" & vbNewLine
                                                udScript = udScript + "/*****************************************************************************************" & vbNewLine
                                                udScript = udScript + "Variables" & vbNewLine
                                                udScript = udScript + "******************************************************************************************/" & vbNewLine
                                                ' Declares one variable per copied column. The
                                                ' cursor FETCH below fills them, in the same order
                                                ' as the cursor's SELECT list.
                                                udScript = udScript + ValoresDeclarados
                                                udScript = udScript + "" & vbNewLine
                                                udScript = udScript + "DECLARE @contador bigint" & vbNewLine
                                                udScript = udScript + "DECLARE @existentes int" & vbNewLine
                                                udScript = udScript + "DECLARE @inserciones int" & vbNewLine
                                                udScript = udScript + "DECLARE @borrados int" & vbNewLine
                                                udScript = udScript + "DECLARE @primeraAct int" & vbNewLine
                                                udScript = udScript + "DECLARE @Actualizados int" & vbNewLine
                                                udScript = udScript + "DECLARE @nuevofolio int" & vbNewLine
                                                udScript = udScript + "" & vbNewLine
                                                ' DECLARE leaves the counters NULL, and NULL + 1
                                                ' stays NULL, so each counter is set to 0 before it
                                                ' is incremented.
                                                udScript = udScript + "select @contador = isnull(@contador,0)" & vbNewLine
                                                udScript = udScript + "select @existentes = isnull(@existentes,0)" & vbNewLine
                                                udScript = udScript + "select @inserciones = isnull(@inserciones,0)" & vbNewLine
                                                udScript = udScript + "select @borrados = isnull(@borrados,0)" & vbNewLine
                                                udScript = udScript + "" & vbNewLine
                                                ' A count of 0 means the header table is empty. That
                                                ' selects the one-shot bulk insert branch instead of
                                                ' the row-by-row merge.
                                                udScript = udScript + "SELECT @primeraAct = COUNT(" & columnaEncabezadoActualizacion & ") FROM [" & m_Book.HeaderTableName & "]" & vbNewLine
                                                udScript = udScript + vbTab & "select @primeraAct = isnull(@primeraAct,0)" & vbNewLine
                                                ' Oracle sources are staged first. The destination's
                                                ' column shape is copied into #VBTemp and then
                                                ' filled through OPENQUERY, so the rest of the
                                                ' script reads #VBTemp where SQL Server sources use
                                                ' a four-part name.
                                                If BaseOrigenTipo = "ORACLE" Then
                                                    Dim udquery As String = Mid(udOrigenInsert, 1, udOrigenInsert.Length - 1)
                                                    ' The condition 1>2 is never true, so SELECT INTO
                                                    ' creates #VBTemp with the destination's column
                                                    ' types but no rows.
                                                    udScript = udScript + String.Format("Select {0} into #VBTemp from {1} where 1>2", udquery, m_Book.HeaderTableName) & vbCrLf
                                                    udScript += "INSERT #VBTemp " & vbCrLf
                                                    ' The linked server is named "<server>-<database>".
                                                    ' Square brackets are stripped from the column list
                                                    ' because the inner query is sent to Oracle as is,
                                                    ' against <user>.<table>.
                                                    udScript = udScript + "SELECT * FROM OPENQUERY([" & .UServidor & "-" & .UDatabase & "],'SELECT " & udquery.Replace("[", "").Replace("]", "") & " FROM " & .UUsuario & "." & .UTable & "')" & vbCrLf
                                                End If
                                                udScript = udScript + "" & vbNewLine
                                                udScript = udScript + "    IF @primeraAct = 0" & vbNewLine
                                                udScript = udScript + "    BEGIN" & vbNewLine
                                                If BaseOrigenTipo = "SQLSERVER" Then
                                                    ' SQL Server sources are read directly through a
                                                    ' four-part name: server, database, schema, table.
                                                    ' That server must therefore be reachable from the
                                                    ' system database.
                                                    udScript = udScript + "        INSERT " & m_Book.HeaderTableName & " (" & udOrigenInsert & " CVE_BLOQ, FHA_ALTA, USUARIO, NUM_DOC, ESTATUS_ACT)" & vbNewLine
                                                    udScript = udScript + "        SELECT " & udOrigenInsert & " " & String.Format("'{0}'", m_Book.Id) & ",getdate(),'" & gUsuario.Login & "', 1, 1 " & " FROM [" & .UServidor & "].[" & .UDatabase & "].[" & .UTableSchema & "].[" & .UTable & "]" & vbNewLine
                                                Else
                                                    udScript = udScript + "        INSERT " & m_Book.HeaderTableName & " (" & udOrigenInsert & " CVE_BLOQ, FHA_ALTA, USUARIO, NUM_DOC, ESTATUS_ACT)" & vbNewLine
                                                    udScript = udScript + "        SELECT " & udOrigenInsert & " " & String.Format("'{0}'", m_Book.Id) & ",getdate(),'" & gUsuario.Login & "', 1, 1 " & " FROM #VBTemp " & vbNewLine
                                                End If
                                                ' Saves the next document number as rows inserted
                                                ' plus one; for example, 250 loaded rows store 251.
                                                ' The merge branch later reads it back as
                                                ' @nuevofolio.
                                                udScript = udScript + "        Set @Actualizados = @@RowCount + 1" & vbNewLine
                                                udScript = udScript + "" & vbNewLine
                                                ' The first load numbers documents by copying the
                                                ' identity key CVE_ENC into NUM_DOC. This replaces
                                                ' the constant 1 written by the bulk insert.
                                                udScript = udScript + "        UPDATE " & m_Book.HeaderTableName & " Set NUM_DOC = CVE_ENC" & vbNewLine
                                                udScript = udScript + "        UPDATE dbCONF_BLOQ Set FOL_ACT = @Actualizados WHERE CVE_BLOQ = @cve_bloq" & vbNewLine
                                                udScript = udScript + "" & vbNewLine
                                                udScript = udScript + "    End" & vbNewLine
                                                udScript = udScript + "    Else" & vbNewLine
                                                udScript = udScript + "    BEGIN" & vbNewLine
                                                udScript = udScript + "" & vbNewLine
                                                udScript = udScript + "        -- OBTENGO EL NUMERO DE FOLIO PARA EL NUMERO DE DOCUMENTO" & vbTab & vbNewLine
                                                ' The merge branch continues numbering from the
                                                ' folio stored by the previous run.
                                                udScript = udScript + "           Select @nuevofolio = FOL_ACT FROM dbCONF_BLOQ WHERE CVE_BLOQ = @cve_bloq" & vbNewLine
                                                udScript = udScript + "" & vbNewLine
                                                ' The cursor visits only source rows for which no
                                                ' destination row matches on every copied column.
                                                ' Unchanged rows are skipped, and only new or
                                                ' modified rows are fetched.
                                                udScript = udScript + "        Declare #VIRTUALORIGENCURSOR CURSOR LOCAL" & vbNewLine
                                                udScript = udScript + "        For " & vbNewLine
                                                If BaseOrigenTipo = "SQLSERVER" Then
                                                    udScript = udScript + "            Select " & udOrigenValues & " " & " FROM [" & .UServidor & "].[" & .UDatabase & "].[" & .UTableSchema & "].[" & .UTable & "] ORIGEN LEFT JOIN " & m_Book.HeaderTableName & " DESTINO On (" & udOrigenWhere & ")" & " WHERE DESTINO." & columnaEncabezadoActualizacion & " Is NULL" & vbNewLine
                                                Else
                                                    udScript = udScript + "            Select " & udOrigenValues & " " & " FROM #VBTemp ORIGEN LEFT JOIN " & m_Book.HeaderTableName & " DESTINO On (" & udOrigenWhere & ")" & " WHERE DESTINO." & columnaEncabezadoActualizacion & " Is NULL" & vbNewLine
                                                End If
                                                udScript = udScript + "" & vbNewLine
                                                udScript = udScript + "        OPEN #VIRTUALORIGENCURSOR" & vbNewLine
                                                udScript = udScript + "        FETCH #VIRTUALORIGENCURSOR" & vbNewLine
                                                ' The INTO list comes from udOrigenSelect, which was
                                                ' built in the same loop iteration as the cursor's
                                                ' SELECT list, so each fetched value lands in the
                                                ' variable of its own column.
                                                udScript = udScript + "        INTO " & udOrigenSelect & vbNewLine
                                                udScript = udScript + "" & vbNewLine
                                                udScript = udScript + "        While @@FETCH_STATUS = 0" & vbNewLine
                                                udScript = udScript + "        BEGIN" & vbNewLine
                                                udScript = udScript + "" & vbNewLine
                                                ' A modified row is located by key columns alone. If
                                                ' the key already exists, all copied columns are
                                                ' overwritten and ESTATUS_ACT is set to 1.
                                                udScript = udScript + "            UPDATE " & m_Book.HeaderTableName & " Set " & udUpdateEqual & " WHERE " & udWhere & vbNewLine
                                                udScript = udScript + "            Set @Actualizados = @@ROWCOUNT" & vbNewLine
                                                ' When no row has the key, the source row is new. It
                                                ' is inserted with the current folio as NUM_DOC, and
                                                ' the folio then advances by one.
                                                udScript = udScript + "            If @Actualizados > 0" & vbNewLine
                                                udScript = udScript + "            BEGIN" & vbNewLine
                                                udScript = udScript + "                Set @existentes = @existentes + 1" & vbTab & vbNewLine
                                                udScript = udScript + "            End" & vbNewLine
                                                udScript = udScript + "            Else" & vbNewLine
                                                udScript = udScript + "            BEGIN" & vbNewLine
                                                udScript = udScript + "               INSERT INTO " & m_Book.HeaderTableName & " (" & udOrigenInsert & "CVE_BLOQ,FHA_ALTA,USUARIO, NUM_DOC, ESTATUS_ACT, CONT_ENC) VALUES(" & udInsertValues & ")" & vbNewLine
                                                udScript = udScript + "               Set @inserciones = @inserciones + 1" & vbNewLine
                                                udScript = udScript + "               Set @nuevofolio = @nuevofolio + 1 " & vbNewLine
                                                udScript = udScript + "            End" & vbNewLine
                                                udScript = udScript + "               " & vbNewLine
                                                udScript = udScript + "            Set @contador = @contador + 1" & vbNewLine
                                                ' Writes progress after each fetched row, so the
                                                ' UAVANCEACT column of the book's key-configuration
                                                ' rows shows how many rows have been handled so far.
                                                udScript = udScript + "            UPDATE dbCONF_TRANSFVIRTUAL Set UAVANCEACT = @contador WHERE UCVE_BLOQ = @cve_bloq" & vbNewLine
                                                udScript = udScript + "            FETCH #VIRTUALORIGENCURSOR" & vbNewLine
                                                udScript = udScript + "            INTO " & udOrigenSelect & vbNewLine
                                                udScript = udScript + "" & vbNewLine
                                                udScript = udScript + "        End" & vbNewLine
                                                udScript = udScript + "" & vbNewLine
                                                udScript = udScript + "        CLOSE #VIRTUALORIGENCURSOR" & vbNewLine
                                                udScript = udScript + "        DEALLOCATE #VIRTUALORIGENCURSOR" & vbNewLine
                                                udScript = udScript + "" & vbNewLine
                                                If BaseOrigenTipo = "SQLSERVER" Then
                                                    ' Runs after the cursor, when modified rows already
                                                    ' match again. The delete therefore removes only
                                                    ' destination rows that have no fully matching
                                                    ' source row, tested through the first key column
                                                    ' being NULL.
                                                    udScript = udScript + "        DELETE " & m_Book.HeaderTableName & "  FROM " & m_Book.HeaderTableName & " DESTINO LEFT JOIN [" & .UServidor & "].[" & .UDatabase & "].[" & .UTableSchema & "].[" & .UTable & "] ORIGEN On (" & udOrigenWhere & ")" & " WHERE ORIGEN." & .UKeyCol.Trim & " Is NULL" & vbNewLine
                                                Else
                                                    udScript = udScript + "        DELETE " & m_Book.HeaderTableName & "  FROM " & m_Book.HeaderTableName & " DESTINO LEFT JOIN #VBTemp ORIGEN On (" & udOrigenWhere & ")" & " WHERE ORIGEN." & .UKeyCol.Trim & " Is NULL" & vbNewLine
                                                End If
                                                udScript = udScript + "        Set @borrados = @@ROWCOUNT" & vbNewLine
                                                udScript = udScript + "" & vbNewLine
                                                ' Stores the advanced folio so the next run
                                                ' continues numbering from here.
                                                udScript = udScript + "        UPDATE dbCONF_BLOQ Set FOL_ACT = @nuevofolio WHERE CVE_BLOQ = @cve_bloq" & vbNewLine
                                                udScript = udScript + "" & vbNewLine
                                                udScript = udScript + "    End" & vbNewLine
                                                ' Only the Oracle branch created #VBTemp, so only
                                                ' that branch drops it.
                                                If BaseOrigenTipo = "ORACLE" Then udScript = udScript & vbTab + "DROP TABLE #VBTemp" & vbCrLf
                                                udScript = udScript + "End" & vbNewLine

                                                ' Running the whole text creates or alters the
                                                ' procedure; it does not execute the merge. A
                                                ' non-negative result is treated as success.
                                                retval = CType(SqlHelper.ExecuteScalar(udScript, CONFIG.SystemConnectionString), Integer)
                                                If retval >= 0 Then
                                                    .UStoredProcedure = "usp_CLS_ACTUALIZA_" & m_Book.HeaderTableName
                                                    Using cnnUpd As New SqlConnection(CONFIG.SystemConnectionString)
                                                        ' Updates every configuration row of this book. The
                                                        ' count of those rows becomes the function's return
                                                        ' value.
                                                        Using cmdUpd As New SqlCommand("UPDATE dbCONF_TRANSFVIRTUAL Set USTOREDPROCEDURE = @sp WHERE UCVE_BLOQ = @bloq", cnnUpd)
                                                            cmdUpd.Parameters.AddWithValue("@sp", .UStoredProcedure)
                                                            cmdUpd.Parameters.AddWithValue("@bloq", m_Book.Id)
                                                            cnnUpd.Open()
                                                            retval = cmdUpd.ExecuteNonQuery()
                                                        End Using
                                                    End Using
                                                    Return retval
                                                Else
                                                    Console.WriteLine("No encuentro la información de campos de la tabla Origen.")
                                                    Return -1
                                                End If

                                            End If
                                        Else
                                            Console.WriteLine("No encuentro la información de campos de la tabla Origen.")
                                            Return -1
                                        End If
                                    Else
                                        Console.WriteLine("No tengo toda la información necesaria para armar el string de conexión del origen")
                                        Return -1
                                    End If

                                End With
                            Else
                                Console.WriteLine("El la primera configuración está en nothing")
                                Return -1
                            End If
                        Else
                            Console.WriteLine("No encuentro la información de campos de la tabla destino.")
                        End If
                    Else
                        Console.WriteLine("No tengo la configuración del book virtual en conf_transfvirtual.")
                        Return -1
                    End If
                Else
                    Console.WriteLine("No tengo la información del book. ")
                    Return -1
                End If
            Catch ex As Exception
                ' Exceptions anywhere above, including SQL errors from the generated script, end
                ' here and are shown to the user in a message box.
                MessageBox.Show("Error en la función GenerateStoreProcedure(" & ex.TargetSite.Name.Trim() & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
            End Try
        End Function
        ''' <summary>
        ''' Returns COLUMN_NAME, DATA_TYPE and CHARACTER_MAXIMUM_LENGTH for the named table on the
        ''' given connection. It matches on table name alone, and a table that does not exist yields
        ''' an empty DataTable rather than Nothing. The connection is disposed before the table is
        ''' returned.
        ''' </summary>
        Private Shared Function GetTableColumns(ByVal tableName As String, ByVal connectionString As String) As DataTable
            Using cnn As New SqlConnection(connectionString)
                Using cmd As New SqlCommand("SELECT COLUMN_NAME, DATA_TYPE, CHARACTER_MAXIMUM_LENGTH FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = @table", cnn)
                    cmd.Parameters.AddWithValue("@table", tableName)
                    Using da As New SqlDataAdapter(cmd)
                        Dim dt As New DataTable
                        da.Fill(dt)
                        Return dt
                    End Using
                End Using
            End Using
        End Function
        ''' <summary>
        ''' Returns True when the schema table has a row whose COLUMN_NAME equals the trimmed name.
        ''' The comparison follows the DataTable's case rules, which are case-insensitive by
        ''' default. On an exception it shows a message box and returns False.
        ''' </summary>
        Private Function ColumnExists(ByVal colName As String, ByVal dtSchema As DataTable) As Boolean
            '------------------------------------------------------------------
            'FUNCION    : ColumnExists
            'DESCRIPCION:	Rutina para verificar la existencia de un campo (colName)
            '               en columnas obtenidas desde tabla INFORMATION SCHEMA de SQL Server
            'PARAMETROS:  String que se desea verificar si existe en la tabla
            'CREACION:	  01/OCT/2018
            '------------------------------------------------------------------

            '*************************************************************************************
            ' SECCION DE VARIABLES
            '*************************************************************************************
            ' Objeto para el cursor donde obtendre los datos del query
            Dim dr() As DataRow

            Try

                '*************************************************************************************
                'OBTENIENDO LA INFORMACION (metadata) DEL LAYOUT DE ORIGEN
                '*************************************************************************************
                dr = dtSchema.Select("COLUMN_NAME = '" & colName.Trim() & "'", "", DataViewRowState.CurrentRows)
                ' Verificando si existe o no la columna
                If dr.Length > 0 Then
                    Return True
                End If

                Return False

            Catch ex As Exception

                MessageBox.Show("Error en la función ExisteenOrigen(" & ex.TargetSite.Name.Trim() & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Function
        ''' <summary>
        ''' Creates a new virtual book in one transaction. The steps run in order: the template
        ''' document row, the book row, the key-column rows, the field rows with their layout
        ''' records, then the header table and the detail table. Returns the new template id, or -1
        ''' when anything was rolled back; exceptions are rethrown wrapped.
        ''' </summary>
        Function CreateVirtualBook() As Integer
            Dim tran As SqlTransaction
            Dim scriptText As String
            Dim templateID As Integer = -1
            Dim bookID As Integer = -1
            Dim rows, updateRows As Integer
            Dim BookCreado As Integer = -1
            Try
                Using cnt As New SqlConnection(CONFIG.SystemConnectionString)
                    cnt.Open()
                    ' Every command below takes this transaction, so the template, book,
                    ' configuration rows and tables are created together or not at all.
                    tran = cnt.BeginTransaction(IsolationLevel.ReadCommitted)

                    Dim cfg_doc As New CLS_CONF_DOC
                    With cfg_doc
                        .Desc_Doc = m_Book.Name
                        .Estatus = "A"C
                        ' The new template id is read back in the same batch as the insert. Each
                        ' later row references it.
                        scriptText = .GetInsertScript & " select @@identity as id;"
                    End With

                    Try
                        Using cmd As New SqlCommand(scriptText, cnt, tran)
                            templateID = cmd.ExecuteScalar

                            ' Every later step is skipped when no template id comes back.
                            ' BookCreado then stays -1, which forces the rollback in the Finally
                            ' block.
                            If templateID > 0 Then
                                m_Book.TemplateId = templateID
                                m_Book.IsVirtualBook = True
                                Dim bloq As New CLS_Conf_Bloq

                                ' The book row is inserted with TemplateId and IsVirtualBook
                                ' already set on m_Book. The new book id becomes CVE_BLOQ in all
                                ' the rows that follow.
                                scriptText = bloq.GetInsertScript(m_Book) + " select scope_identity() as id;"

                                Using cmdBook As New SqlCommand(scriptText, cnt, tran)
                                    bookID = cmdBook.ExecuteScalar

                                    Dim sb As New System.Text.StringBuilder
                                    ' All configuration and layout inserts are gathered into one
                                    ' batch and sent in a single command below.
                                    For Each rec As CLS_Conf_TransfVirtual In KeyCols
                                        Dim KVC As CLS_Conf_TransfVirtual = rec
                                        KVC.UCve_bloq = bookID
                                        sb.AppendLine(KVC.GetInsertScript)
                                    Next

                                    ' Layout positions for the included fields start at (5, 5) and
                                    ' are stacked downward in columns 300 units wide.
                                    Dim x, y As Integer
                                    x = 5
                                    y = 5
                                    For i = 0 To FieldConfigurations.Count - 1 Step 1
                                        Dim rec As CLS_FileVirtualConf
                                        rec = FieldConfigurations(i)
                                        rec.Cve_Bloq = bookID
                                        rec.Id_Doc = templateID
                                        sb.AppendLine(rec.GetInsertScript())
                                        ' Only fields marked "I" get a layout record. Other fields
                                        ' still get their own configuration row, inserted on the
                                        ' line just above.
                                        If rec.Inc_Col = "I" Then
                                            Dim type As String = rec.Tip_Col.Trim().ToUpper()
                                            ' Text ("T") and date ("F") fields share one record
                                            ' type, with F_Obs "0" for text and "1" for date and a
                                            ' length of 1000. "C" and "N" fields use the other two
                                            ' record types below.
                                            If type = "T" OrElse type = "F" Then
                                                Dim gd As New CLS_DOC_GRL01
                                                gd.Coord_X = x
                                                gd.Coord_Y = y
                                                gd.Cve_Doc = templateID
                                                gd.Dato_Gen = rec.Nom_Col
                                                If rec.Tip_Col.Trim().ToUpper() = "T" Then
                                                    gd.F_Obs = "0"c
                                                Else
                                                    gd.F_Obs = "1"c
                                                End If
                                                ' The tab index comes from the field's position in
                                                ' the whole list. For example, the third entry gets
                                                ' 8 even if the entries before it were not included.
                                                gd.Idx_Tab = CType(i * 4, Short)
                                                gd.Longitud = 1000
                                                gd.Nom_Col = rec.Org_Col
                                                gd.Nombre = rec.Org_Col
                                                gd.Plantilla = templateID
                                                gd.Tipo_Sec = "E"C
                                                sb.AppendLine(gd.GetInsertScript)
                                            ElseIf type = "C" Then
                                                Dim cv As New CLS_DOC_CVE02
                                                Dim data As New CLS_TemplateFieldInfo
                                                With data
                                                    .Description = FieldConfigurations(i).Nom_Col
                                                    .Coord_X = x
                                                    .Coord_Y = y
                                                    .TemplateId = templateID
                                                    .TabIndex = i * 4
                                                    .FieldName = FieldConfigurations(i).Org_Col
                                                    .SectionType = "E"C
                                                End With
                                                sb.AppendLine(cv.GetInsertScript(data))
                                            ElseIf type = "N" Then 'Numérico
                                                Dim num As New CLS_Doc_Num03
                                                num.Coord_X = x
                                                num.Coord_Y = y
                                                num.Cve_Doc = templateID
                                                num.Dato_Num = rec.Nom_Col
                                                num.Idx_Tab = CType(i * 4, Short)
                                                ' The letter is derived from the field's position i
                                                ' in the list, as for the tab index, rather than
                                                ' from a count of numeric fields.
                                                num.Letra = CLS_Doc_Num03.GetLetter(CType(i, Short))
                                                num.Nom_Col = rec.Org_Col
                                                num.Nombre = rec.Org_Col
                                                num.Plantilla = templateID
                                                num.Tipo_Sec = "E"C
                                                sb.AppendLine(num.GetInsertScript())
                                            End If
                                            ' Every included field advances y by 20, even one
                                            ' whose type matches none of the branches. Fields sit
                                            ' at y = 5, 25, ..., 285, which is 15 per column; the
                                            ' 16th starts a new column at x = 305, y = 5.
                                            y = y + 20
                                            If y >= 300 Then
                                                x = x + 300
                                                y = 5
                                            End If
                                        End If
                                    Next

                                    Using cmdFields As New SqlCommand(sb.ToString(), cnt, tran)
                                        rows = cmdFields.ExecuteNonQuery()
                                        ' The header table is created only if the configuration
                                        ' batch reported at least one affected row.
                                        If rows > 0 Then
                                            sb = New System.Text.StringBuilder
                                            sb.Append(My.Resources.CreateHeaderTable)
                                            ' The embedded script's placeholders are replaced with
                                            ' the new ids and the fixed column list.
                                            sb.Replace("@xBookId", bookID)
                                            sb.Replace("@xTemplateid", templateID)
                                            ' CVE_ENC is the header table's identity key. The
                                            ' generated procedure and the file sync both copy it
                                            ' into NUM_DOC, and CVE_BLOQ ties each row to its
                                            ' book.
                                            sb.Replace("@xFixedFields", "CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1) ")
                                            Using cmdHeader As New SqlCommand(sb.ToString(), cnt, tran)
                                                updateRows = cmdHeader.ExecuteNonQuery()
                                                ' The detail table is attempted only if the header
                                                ' script reported affected rows. Its own count then
                                                ' decides whether the transaction commits.
                                                If updateRows > 0 Then
                                                    sb = New System.Text.StringBuilder
                                                    sb.Append(My.Resources.CreateDetailTable)
                                                    sb.Replace("@xBookId", bookID)
                                                    sb.Replace("@xTemplateid", templateID)
                                                    sb.Replace("@xFixedFields", "idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1)")
                                                    Using cmdDetail As New SqlCommand(sb.ToString(), cnt, tran)
                                                        BookCreado = cmdDetail.ExecuteNonQuery()
                                                    End Using
                                                End If
                                            End Using
                                        End If
                                    End Using
                                End Using
                            End If
                        End Using
                    Finally
                        ' Commits only when the detail script returned a non-negative count. Every
                        ' skipped step, and any exception, leaves BookCreado at -1 and rolls
                        ' everything back, so the method returns -1.
                        If BookCreado < 0 Then
                            tran.Rollback()
                            templateID = -1
                        Else
                            tran.Commit()
                        End If
                        cnt.Close()
                    End Try
                End Using

                Return templateID

            Catch ex As Exception
                ' Any failure, including one raised inside the transaction block after its
                ' rollback, is logged and rethrown with the method name in front of the original
                ' message.
                Dim rEx As Exception
                Dim cEx As String = "CLS_BookVirtual.CreateVirtualBook: " & ex.Message
                Console.WriteLine(cEx)
                rEx = New Exception(cEx)
                Throw rEx
            End Try
        End Function

        ''' <summary>
        ''' Returns id and description of virtual books that are active ('A'), have FOL_INIT above
        ''' 0, have INTERNO 0 and have BOOKVIRTUAL 1. It is suited to a pick list. Errors are logged
        ''' and rethrown with the method name added.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Try
                Dim strSQL As String
                strSQL = "SELECT CVE_BLOQ, DES_BLOQ FROM dbCONF_BLOQ WHERE ESTATUS = 'A' AND FOL_INIT > 0 and INTERNO=0 AND BOOKVIRTUAL = 1;"
                Return SqlHelper.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)
            Catch ex As Exception
                Dim cEx As String = String.Format("CLS_BookVirtual.GetSimpleHelpTable: {0}", ex.Message)
                Console.WriteLine(cEx)
                Throw New Exception(cEx)
            End Try
        End Function

        ''' <summary>
        ''' Runs a book's generated procedure by name. Returns 0 when it completes and -1 after
        ''' showing any error in a message box. Connection and command are released in Finally on
        ''' both paths.
        ''' </summary>
        Public Shared Function UpdateBookVirtual(BookId As Integer, Folio As Integer, storedProcedureName As String) As Integer
            Dim conn As SqlConnection = Nothing
            Dim cmd As SqlCommand = Nothing
            Try

                ' Connect timeout and pool size are appended to the shared system connection
                ' string for this long-running call.
                conn = New SqlConnection(CONFIG.SystemConnectionString & ";Connect Timeout=200; pooling='true'; Max Pool Size=200")
                conn.Open()
                cmd = New SqlCommand()
                cmd.Connection = conn
                Dim timeout As Integer = cmd.Connection.ConnectionTimeout

                ' The merge can loop over many rows, so the command timeout is raised to 9999
                ' seconds.
                cmd.CommandTimeout = 9999

                cmd.CommandText = storedProcedureName
                cmd.CommandType = CommandType.StoredProcedure

                'agrego los parámetros al comando
                cmd.Parameters.AddWithValue("@cve_bloq", BookId)
                cmd.Parameters.AddWithValue("@folioAct", Folio)

                cmd.ExecuteNonQuery()
                Return 0
            Catch ex As Exception
                MessageBox.Show("CLS_BOOKVIRTUAL.ActualizaBookVirtual : " & ex.Message)
                Return -1
            Finally
                If conn IsNot Nothing Then conn.Close()
                If cmd IsNot Nothing Then cmd.Dispose()
                If conn IsNot Nothing Then conn.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Syncs a book's header table from the file named in the first key entry. Each file row
        ''' updates the existing row with the same key values, or is inserted, and header rows no
        ''' file row matched are deleted. All statements run in one BEGIN TRAN/COMMIT batch. Returns
        ''' 0 after the batch runs, and -1 when a check fails or any exception occurs.
        ''' </summary>
        Public Shared Function UpdateFileVirtualBook(ByVal BookId As Integer, ByVal Folio As Integer, ByVal keyCols As CLS_Conf_TransfVirtual(), ByVal ColConf As CLS_FILE_VIRTUAL_CNF_DATA) As Integer
            Dim reco As Integer = 0
            ' One-element array whose slot 0 is a placeholder. addFound appends found CVE_ENC
            ' values after it, and isInOriginal scans only from index 1.
            Dim abookidexist(0) As Integer
            Try

                Dim fileName As String = keyCols(0).FileName
                Dim workSheet As String = keyCols(0).WorkSheet
                Dim roCount As Long

                'primero verificamos que exista el archivo con el que debemos sincronizar el book virtual
                Dim retval = CLS_EXCEL_SUPPORT_DATA.ValidaArchivoExista(fileName, roCount)
                If Not retval Then
                    Return -1
                End If

                '1. Validación del formato de archivo.
                If Not CLS_EXCEL_SUPPORT_DATA.isValidExcelOrDbfFile(fileName) AndAlso Not MSAccess.IsValidMSAccessFile(fileName) Then
                    Return -1
                End If

                ' Building the instance loads the book record. A missing book or missing key
                ' configuration throws here and ends in the Catch block as -1.
                Dim tmpBook As New CLS_BookVirtual(BookId)
                Dim extension As String = UCase(Path.GetExtension(fileName))


                ' BLOQUE 1
                '2. identificar tipo de archivo: dbf, a97,  xls/xlsx
                Dim dt As DataTable

                ' Only the extensions .XLS and .MDB are named. Any other extension is read through
                ' QueryDBF.
                If extension = ".XLS" Then
                    '-----CODIGO PARA EXCEL-------------------------------------
                    ' Verificar si contiene hojas
                    Dim exWb As IWorkbook
                    Dim exSheets As ISheets
                    Dim exXLdts As DataSet
                    exWb = SpreadsheetGear.Factory.GetWorkbook(fileName)
                    exSheets = exWb.Sheets
                    exXLdts = exWb.GetDataSet(CType(7, SpreadsheetGear.Data.GetDataFlags))

                    Dim exSheetCount As Integer = exSheets.Count
                    Dim bFound As Boolean = False
                    Dim i As Integer
                    ' The sheet is found by comparing the configured worksheet name with each
                    ' trimmed sheet name. The DataSet table at the same position is then used.
                    For i = 1 To exSheetCount
                        Dim exSheetName As String = exSheets.Item(i - 1).Name.Trim
                        If workSheet = exSheetName Then
                            bFound = True
                            Exit For
                        End If
                    Next

                    If bFound Then
                        dt = exXLdts.Tables(i - 1)
                    Else
                        Return -1
                    End If

                    '------------------------------------------------------------
                ElseIf extension = ".MDB" Then

                    ' For Access files the worksheet setting holds a table name. The password
                    ' comes from the first key entry, trimmed and upper-cased.
                    Dim laQuery As String = "select * from " & workSheet
                    dt = MSAccess.ExecuteDataTable(MSAccess.AccessConnectionString(fileName, keyCols(0).UPassword.Trim().ToUpper), laQuery, 0, 0)
                Else

                    Dim XFileNoExt, XDir As String
                    XFileNoExt = Path.GetFileNameWithoutExtension(fileName)
                    XDir = Path.GetDirectoryName(fileName)

                    ' QueryDBF receives the file name without its extension and the file's
                    ' directory separately.
                    dt = CLS_EXCEL_SUPPORT_DATA.QueryDBF(XFileNoExt, XDir)

                End If

                'extraiga la información de la tabla 
                Dim retSQL As Integer
                Dim strSQL As String
                Dim dtOldLayout As DataTable
                ' Existing header rows are loaded once. Every key lookup for the file rows runs
                ' against this in-memory copy, not the database.
                strSQL = "select * from " & tmpBook.Book.HeaderTableName & " order by cve_enc;"
                dtOldLayout = SqlHelper.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)

                '4. verificar si registros (ROW) existen en book virtual para ser actualizados. 
                Dim vi As Integer
                Dim colname As String
                Dim colname2(keyCols.Length - 1) As String
                Dim colcode2(keyCols.Length - 1) As String
                ' For each key column, its name and its ColumnCode from the column configuration
                ' are collected. If several entries share the name, the last one wins. ColumnCode
                ' is later used as the file column index for that key.
                For vi = 1 To keyCols.Length Step 1
                    Dim gi As Integer = 0
                    colname = keyCols(vi - 1).UKeyCol
                    colname2(vi - 1) = colname
                    For gi = 1 To ColConf.ColumnName.Length Step 1
                        If colname = ColConf.ColumnName(gi - 1) Then
                            colcode2(vi - 1) = ColConf.ColumnCode(gi - 1)
                        End If
                    Next
                Next

                '---------------------------------------------------------------
                ' Se obtienen 2 bloques, el siguiente es para estructura de
                ' detalle (para fase 1), varios reportes
                '---------------------------------------------------------------
                ' BLOQUE 2
                Dim cnf As CLS_FILE_VIRTUAL_CNF_DATA = ColConf

                Dim fc = 1
                Dim strcampos As String = ""
                Dim struncampo As String

                Dim udIncludeColumn As String

                Dim tipoCampo As String
                Dim tipoDeclare As String
                'Variables para el armado de actualización
                Dim udActualizacion As String

                'Creando estructura inicial
                For fc = 1 To cnf.ColumnName.Length Step 1
                    udIncludeColumn = cnf.IncludeColumn(fc - 1)
                    If udIncludeColumn = "I" Then
                        tipoCampo = cnf.ColumnType(fc - 1)
                        If tipoCampo = "C" Then
                            tipoDeclare = "char(50)"
                        End If
                        If tipoCampo = "T" Then
                            tipoDeclare = "varchar(1000)"
                        End If
                        If tipoCampo = "F" Then
                            tipoDeclare = "datetime"
                        End If
                        If tipoCampo = "N" Then
                            tipoDeclare = "float"
                        End If

                        strcampos = strcampos & ",[" & cnf.ColumnName(fc - 1) & "]"
                    End If
                Next
                ' The nine fixed values line up with cve_bloq through cont_enc. The statement is
                ' completed per row by appending the field values and ")".
                struncampo = "insert into " & tmpBook.Book.HeaderTableName & " (cve_bloq,fha_alta,fha_cambio,usuario,ultimousr,actualizado,numdocpadre,blqpadre,cont_enc" & strcampos & ") values (" & tmpBook.Book.Id & ",getDate(),null,'" & gUsuario.Iniciales & "','',0,0,0,1"

                'Inicia sección de actualización
                udActualizacion = "update " & tmpBook.Book.HeaderTableName & " set fha_cambio=getdate(),ultimousr='" & gUsuario.Iniciales & "',"

                ' All statements collect into one text that starts with BEGIN TRAN, so the whole
                ' sync is applied as a single batch.
                strSQL = "BEGIN TRAN;" & vbNewLine

                ' BLOQUE 4
                Dim cx As Integer
                Dim lins1 As Integer
                Dim udExiste As Integer


                For lins1 = 1 To dt.Rows.Count Step 1
                    Dim encontrado As Boolean = False
                    'reviso si el registro existe

                    cx = 0
                    Dim colval(colcode2.Length - 1) As String
                    For cx = 1 To colcode2.Length Step 1
                        ' Key values are read from the file column numbered by ColumnCode and
                        ' trimmed, in the same order as the key names.
                        colval(cx - 1) = dt.Rows(lins1 - 1).Item(CType(colcode2(cx - 1), Integer)).ToString.Trim()
                    Next

                    ' udExiste receives the CVE_ENC of the matching header row, or 0 when there is
                    ' none.
                    If doesRecordExist(colname2, colval, dtOldLayout, udExiste) Then

                        encontrado = True
                    End If

                    If encontrado = True Then

                        ' BLOQUE 6
                        Dim vdato As String = getUpdateValues(dt.Rows(lins1 - 1), ColConf)
                        ' Existing rows are updated by their CVE_ENC, so a file row that matches
                        ' the same record as an earlier file row overwrites it again, later in the
                        ' batch.
                        strSQL = strSQL & udActualizacion & vdato & " where cve_enc=" & udExiste & ";" & vbCrLf

                        'verfica si existe para marcarlo
                        addFound(udExiste, abookidexist)

                    Else
                        Dim udInsert As String
                        udInsert = struncampo

                        Dim vdato As String = getInsertValues(dt.Rows(lins1 - 1), ColConf)
                        udInsert = udInsert & vdato & ");" & vbCrLf

                        strSQL = strSQL & udInsert

                        'se incrementa el contador de nuevos renglones
                        reco = reco + 1

                    End If
                Next

                'se borran los viejos que no fueron actualizados
                ' BLOQUE 7
                For lins1 = 1 To dtOldLayout.Rows.Count
                    Dim blookexist As Boolean

                    'verfica si existe para marcarlo

                    blookexist = isInOriginal(dtOldLayout.Rows(lins1 - 1)("CVE_ENC"), abookidexist)

                    If Not blookexist Then


                        'borrándolo
                        strSQL = strSQL + "DELETE " & tmpBook.Book.HeaderTableName & " where " & "cve_enc=" & dtOldLayout.Rows(lins1 - 1)("CVE_ENC") & ";" & vbCrLf
                    End If

                Next


                'Es necesario corregir el numdoc
                strSQL = strSQL & "update " & tmpBook.Book.HeaderTableName & " set num_doc=cve_enc;" & vbCrLf
                'Actualizamos el Folio 
                strSQL = strSQL & "UPDATE dbCONF_BLOQ set FOL_ACT=FOL_ACT+" & reco & " where cve_bloq = " & tmpBook.Book.Id & ";" & vbCrLf
                'end transaction
                strSQL = strSQL & "COMMIT TRAN;"
                retSQL = SqlHelper.ExecuteNonQuery(strSQL, CONFIG.SystemConnectionString)


                Return 0

            Catch ex As Exception
                ' Every failure, including file reading and the SQL batch, is reported only as -1.
                Return -1
            Finally

            End Try


        End Function

        ''' <summary>
        ''' Grows the array by one slot and stores the value at the new last index. For example, {0,
        ''' 12} becomes {0, 12, 40}.
        ''' </summary>
        Private Shared Sub addFound(ByVal foundNumDoc As Integer, ByRef existingDocs As Integer())
            Try
                ReDim Preserve existingDocs(UBound(existingDocs) + 1)
                existingDocs(UBound(existingDocs)) = foundNumDoc

            Catch ex As Exception
                Console.WriteLine("Error en addFound", "Aviso")

            End Try

        End Sub

        ''' <summary>
        ''' Scans indexes 1 to UBound, skipping placeholder slot 0. With {0, 12, 40}, a value of 40
        ''' is found, and 0 is never found.
        ''' </summary>
        Private Shared Function isInOriginal(ByVal numDoc As Integer, existingDocs As Integer()) As Boolean
            Dim vasi As Integer
            Try


                For vasi = 1 To UBound(existingDocs) Step 1

                    If numDoc = existingDocs(vasi) Then
                        Return True
                    End If
                Next vasi

                Return False

            Catch ex As Exception
                Console.WriteLine("Error en isInOriginal i=" & vasi & " len=" & existingDocs.Length)
            Finally

            End Try

        End Function

        ''' <summary>
        ''' Builds a DataTable filter of all key equalities and returns the first matching row's
        ''' CVE_ENC through NumDoc. An exception in building or running the filter counts as "not
        ''' found", so that file row is inserted instead.
        ''' </summary>
        Private Shared Function doesRecordExist(keyColNames As String(), keyColValues As String(), dt As DataTable, ByRef NumDoc As Integer) As Boolean
            Dim vsasi As Integer
            Dim Consulta As String = ""

            Try

                NumDoc = 0 'if nothing found

                Consulta = "1=1"
                For vsasi = 1 To keyColNames.Length Step 1
                    ' Example: names {A, B} and values {"10", "O'X"} give "1=1 and A='10'  and
                    ' B='O''X' ". Doubling the quote keeps the value inside its literal.
                    Consulta = Consulta & " and " & keyColNames(vsasi - 1).Trim & "='" & keyColValues(vsasi - 1).Trim.Replace("'", "''") & "' "
                Next

                Dim rows() As DataRow = dt.Select(Consulta)

                If rows.Length = 0 Then
                    Return False
                End If

                NumDoc = rows(0).Item("CVE_ENC")
                Return True

            Catch ex As Exception
                Return False
            Finally
            End Try

        End Function

        ''' <summary>
        ''' Returns ",v1,v2,..." for the included fields, ready to follow the fixed values of the
        ''' insert prefix. Values are read from the row by their position in the configuration, not
        ''' by ColumnCode. On an exception it logs and returns "".
        ''' </summary>
        Private Shared Function getInsertValues(dr As System.Data.DataRow, colConf As CLS_FILE_VIRTUAL_CNF_DATA) As String
            Dim valores As String = ""
            Try

                Dim i As Integer
                For i = 1 To colConf.ColumnName.Length Step 1
                    Dim udIncludeColumn As String = colConf.IncludeColumn(i - 1)
                    If udIncludeColumn = "I" Then
                        Dim tipoCampo As String = colConf.ColumnType(i - 1)
                        ' Character and text fields are quoted after sqlEscape. DBNull becomes an
                        ' empty string, not NULL.
                        If tipoCampo = "C" Then
                            If Not IsDBNull(dr.Item(i - 1)) Then
                                valores = valores & ",'" + CLS_EXCEL_SUPPORT_DATA.sqlEscape(CStr(dr.Item(i - 1))) & "'"
                            Else
                                valores = valores & ",''"
                            End If
                        End If
                        If tipoCampo = "T" Then
                            If Not IsDBNull(dr.Item(i - 1)) Then
                                valores = valores & ",'" + CLS_EXCEL_SUPPORT_DATA.sqlEscape(CStr(dr.Item(i - 1))) & "'"
                            Else
                                valores = valores & ",''"
                            End If
                        End If
                        If tipoCampo = "F" Then
                            Dim fechaincorrecta As Boolean
                            Dim fecha As Date
                            Dim sfecha As String
                            fechaincorrecta = False
                            If Not IsDBNull(dr.Item(i - 1)) Then
                                If IsDate(dr.Item(i - 1)) Then
                                    ' Values the runtime already recognises as dates are formatted
                                    ' month-first. Other values are passed on as escaped text to
                                    ' the manual parse below.
                                    sfecha = Format(dr.Item(i - 1), "MM/dd/yyyy")
                                Else
                                    sfecha = CLS_EXCEL_SUPPORT_DATA.sqlEscape(CStr(dr.Item(i - 1)))
                                End If
                            Else
                                sfecha = ""
                            End If

                            If sfecha.Length > 0 Then

                                Dim strdia, strmes, stranio As String
                                Dim arga, argb As Integer
                                ' The text is split at its first two slashes into month, day and
                                ' year. For "MM/dd/yyyy", argb = 3, month = first 2 characters,
                                ' arga = 6, day = Substring(3, 2) and year = Substring(6).
                                argb = InStr(sfecha, "/")
                                If argb <= 0 Then
                                    fechaincorrecta = True
                                Else

                                    strmes = sfecha.Substring(0, argb - 1)
                                    arga = InStr(argb + 1, sfecha, "/")
                                    If arga <= 0 Then
                                        fechaincorrecta = True
                                    Else
                                        strdia = sfecha.Substring(argb, arga - argb - 1)
                                        stranio = sfecha.Substring(arga)

                                        If Not IsNumeric(stranio) Then fechaincorrecta = True
                                        If Not IsNumeric(strmes) Then fechaincorrecta = True
                                        If Not IsNumeric(strdia) Then fechaincorrecta = True
                                        Try
                                            ' Any part that is not numeric, or that forms an
                                            ' impossible date, sets the flag through the checks or
                                            ' through this Catch block.
                                            fecha = New Date(CInt(stranio), CInt(strmes), CInt(strdia))
                                        Catch et As Exception
                                            fechaincorrecta = True
                                        End Try
                                        If IsNothing(fecha) Then fechaincorrecta = True
                                    End If
                                End If


                                If Not fechaincorrecta Then
                                    valores = valores & ",'" & Format(fecha, "MM/dd/yyyy") & "'"
                                Else
                                    ' An unparseable or empty date is written as SQL null instead
                                    ' of failing the batch.
                                    valores = valores & ",null"
                                End If
                            Else
                                valores = valores & ",null"
                            End If
                        End If
                        If tipoCampo = "N" Then
                            Dim valor As String
                            Dim dnvalor As Double
                            If Not IsDBNull(dr.Item(i - 1)) Then
                                valor = CLS_EXCEL_SUPPORT_DATA.sqlEscape(CStr(dr.Item(i - 1)))
                            Else
                                valor = ""
                            End If
                            ' Numbers are parsed with the current culture and written with the
                            ' invariant culture, so 1234.5 is always written "1234.5". DBNull and
                            ' non-numeric text become 0.
                            If IsNumeric(valor) Then
                                dnvalor = CDbl(valor)
                                valores = valores & "," & dnvalor.ToString(System.Globalization.CultureInfo.InvariantCulture)
                            Else
                                valores = valores & ",0"
                            End If

                        End If
                    End If
                Next

                Return valores
            Catch ex As Exception
                Console.WriteLine("Exception en getInsertValues: " & ex.Message & ex.StackTrace)
                Return ""

            End Try

        End Function

        ''' <summary>
        ''' Builds "COL1=v1,COL2=v2" for the included fields, using the same positional reads and
        ''' value rules as getInsertValues. It has no Try block, so an error here reaches
        ''' UpdateFileVirtualBook's Catch block and the whole sync returns -1.
        ''' </summary>
        Private Shared Function getUpdateValues(dr As System.Data.DataRow, colConf As CLS_FILE_VIRTUAL_CNF_DATA) As String

            Dim valores As String = ""
            Dim icount As Integer
            Dim firstcol As Boolean = True
            For icount = 1 To colConf.ColumnName.Length Step 1
                Dim udIncludeColumn As String = colConf.IncludeColumn(icount - 1)
                If udIncludeColumn = "I" Then

                    ' Places the comma before each pair after the first, so the list neither
                    ' starts nor ends with a comma.
                    If firstcol Then
                        firstcol = False
                    Else
                        valores = valores & ","
                    End If

                    ' Column names are written unbracketed, unlike in the insert prefix.
                    valores = valores & colConf.ColumnName(icount - 1) & "="

                    Dim tipoCampo As String = colConf.ColumnType(icount - 1)
                    If tipoCampo = "C" Then
                        If Not IsDBNull(dr.Item(icount - 1)) Then
                            valores = valores & "'" + CLS_EXCEL_SUPPORT_DATA.sqlEscape(CStr(dr.Item(icount - 1))) & "'"
                        Else
                            valores = valores & "''"
                        End If
                    End If

                    If tipoCampo = "T" Then
                        If Not IsDBNull(dr.Item(icount - 1)) Then
                            valores = valores & "'" + CLS_EXCEL_SUPPORT_DATA.sqlEscape(CStr(dr.Item(icount - 1))) & "'"
                        Else
                            valores = valores & "''"
                        End If
                    End If

                    If tipoCampo = "F" Then
                        Dim fechaincorrecta As Boolean

                        Dim fecha As Date
                        Dim sfecha As String

                        fechaincorrecta = False
                        If Not IsDBNull(dr.Item(icount - 1)) Then
                            If IsDate(dr.Item(icount - 1)) Then
                                sfecha = Format(dr.Item(icount - 1), "MM/dd/yyyy")
                            Else
                                sfecha = CLS_EXCEL_SUPPORT_DATA.sqlEscape(CStr(dr.Item(icount - 1)))
                            End If
                        Else
                            sfecha = ""
                        End If

                        If sfecha.Length > 0 Then

                            Dim strdia, strmes, stranio As String
                            Dim arga, argb As Integer
                            argb = InStr(sfecha, "/")
                            If argb <= 0 Then
                                fechaincorrecta = True
                            Else

                                strmes = sfecha.Substring(0, argb - 1)
                                arga = InStr(argb + 1, sfecha, "/")
                                If arga <= 0 Then
                                    fechaincorrecta = True
                                Else
                                    strdia = sfecha.Substring(argb, arga - argb - 1)
                                    stranio = sfecha.Substring(arga)

                                    If Not IsNumeric(stranio) Then fechaincorrecta = True
                                    If Not IsNumeric(strmes) Then fechaincorrecta = True
                                    If Not IsNumeric(strdia) Then fechaincorrecta = True
                                    Try
                                        fecha = New Date(CInt(stranio), CInt(strmes), CInt(strdia))
                                    Catch et As Exception
                                        fechaincorrecta = True
                                    End Try
                                    If IsNothing(fecha) Then fechaincorrecta = True
                                End If
                            End If


                            If Not fechaincorrecta Then
                                valores = valores & "'" & Format(fecha, "MM/dd/yyyy") & "'"
                            Else
                                ' Bad dates set the column to null, as on insert.
                                valores = valores & "null"
                            End If
                        Else
                            valores = valores & "null"
                        End If

                    End If

                    If tipoCampo = "N" Then
                        Dim valor As String
                        Dim dnvalor As Double

                        If Not IsDBNull(dr.Item(icount - 1)) Then
                            valor = CLS_EXCEL_SUPPORT_DATA.sqlEscape(CStr(dr.Item(icount - 1)))
                        Else
                            valor = ""
                        End If
                        ' Numeric values follow the same rule as on insert: invariant-culture
                        ' text, or 0 when the value is not numeric.
                        If IsNumeric(valor) Then
                            dnvalor = CDbl(valor)
                            valores = valores & dnvalor.ToString(System.Globalization.CultureInfo.InvariantCulture)
                        Else
                            valores = valores & "0"
                        End If
                    End If
                End If
            Next

            Return valores

        End Function


    End Class

End Namespace
