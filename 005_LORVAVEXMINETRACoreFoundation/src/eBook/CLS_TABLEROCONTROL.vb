' Loads a dashboard definition, meaning one dbEFCONF20 row, its dbCONF_NIVEL level rows and a
' per-dashboard configuration table, and turns it into a DataTable of display rows with balance
' and percentage columns. The two-argument constructor with bObtenDatos True must run first,
' because the build path reads the fields and levels it loads. getDashBoardPresentation loads the
' configuration table and, when a procedure is configured, the per-account sums of a generated
' stored procedure. It then builds the output schema and walks the configuration rows in RENGLON
' order, applying each row's OPER1 code to a running accumulator with balances from
' getSaldoCuenta. Shared helpers generate that procedure, copy a dashboard, validate names and
' export dashboards with their annexed dashboards to files.
Imports LORVAVEX.EVRERA

Namespace eBook
Public Class CLS_TABLEROCONTROL

    ''' <summary>
    ''' Key of the dbEFCONF20 row; the instance's queries filter by it, and a value of zero or less
    ''' makes getConfTablero, LoadNivelesTablero and deletelogic do nothing.
    ''' </summary>
    Dim IdTablero_ As Integer
    ''' <summary>
    ''' Single-row result of the configuration query, kept so getAreaTrabajo can read CVEBLOQ20
    ''' straight from it.
    ''' </summary>
    Dim dtConfTablero_ As DataTable
    ''' <summary>
    ''' All dbCONF_NIVEL rows of this dashboard. TIPO splits them into NIVEL (account levels in
    ''' ORDEN), DEPTO (department column, first row used), DATO (summed value columns) and FORMULA
    ''' (expression columns). Stays Nothing unless the constructor was asked to load data.
    ''' </summary>
    Dim dtNiveles_ As DataTable
    ''' <summary>
    ''' Per-instance cache for GetAyudaTableros; filled on the first call and not refreshed
    ''' afterwards.
    ''' </summary>
    Dim dtAyudaTableros As DataTable
    ''' <summary>
    ''' Prefix for procedures generated by SaveaCopy, which appends the new dashboard id;
    ''' validateDashBoardConfigFileName writes the same prefix into its SQL text.
    ''' </summary>
    Private Const SPBaseName_ As String = "usp_CLS_TABLEROCONTROL_"

    Dim _id As Integer
    Dim _nombre As String = ""
    Dim AllowZeros_ As Boolean
    Dim _ArchivoConfiguracion As String = ""
    Dim _cveAreaTrabajo As Integer
    Dim _storedProcedure As String = ""
    Dim _menu As Integer
    ''' <summary>
    ''' Defaults to A, the status the listing and validation queries filter on; deletelogic sets the
    ''' stored value to D.
    ''' </summary>
    Dim _estatus As String = "A"
    ''' <summary>
    ''' Filled from FORREP20; the shared helpers list, copy and validate only dashboards whose value
    ''' is R.
    ''' </summary>
    Dim _tipo As String = ""
    Dim _rutaxls20 As String = ""
    Dim _xlsformateado20 As String = ""
    Dim _attachformateado As Boolean = False
    Dim _bloqdet20 As Integer
    Dim _vistadet20 As Integer
    Dim _colnumdoc As String = ""
    Dim _sessionInfo As String = ""
    Dim _prompt As String = ""
    'SCER
    Dim _CrystalReports As String = ""
    Dim _maximoDetalleCaroneERP As Boolean = False
    Dim _idReportCaroneERP As Integer
    ''' <summary>
    ''' Rows of the configuration table named by _ArchivoConfiguracion, ordered by RENGLON; loaded
    ''' once by getConfigTable and walked row by row by LlenaDatosTablero.
    ''' </summary>
    Dim _dtConfiguracion As DataTable
    ''' <summary>
    ''' Workspace created from CVEBLOQ20 in getConfTablero; its TableName is the source table that
    ''' balance queries and generated procedures read from.
    ''' </summary>
    Dim _objWS As BusinessLayer.CLS_WorkSpace
    ''' <summary>
    ''' Result of the dashboard's stored procedure: one row per CUENTA99/DEPTO99 pair with one
    ''' column per DATO row; getSaldoCuenta reads it when a procedure is configured.
    ''' </summary>
    Dim _dtSumatorias As DataTable
    ''' <summary>
    ''' Output table; its schema is built once per instance by GeneraTablaTablero, while its rows
    ''' are cleared and refilled on each build.
    ''' </summary>
    Dim _dtTablero As DataTable
    ''' <summary>
    ''' Schema-only table with one Double column per DATO row. Every balance table, accumulator and
    ''' cache entry is shaped like it, so its columns decide which values are summed, accumulated
    ''' and written.
    ''' </summary>
    Dim _dtStructAcum As DataTable
    ''' <summary>
    ''' Accumulator tables copied from _dtStructAcum; the operation codes use table index 0, and it
    ''' holds at most one row of running totals because the helpers add a row only when it has none.
    ''' </summary>
    Dim _dsAcum As DataSet
    ''' <summary>
    ''' Named results: each table is one balance row stored under an NVAR name, so a later
    ''' configuration row whose account text equals that name reads the stored value instead of
    ''' summing.
    ''' </summary>
    Dim _dsVariables As DataSet
    ''' <summary>
    ''' Balance cache keyed by "accounts|department"; a table is added only the first time its key
    ''' is seen, and lookups ignore tables that have no rows.
    ''' </summary>
    Dim _dsSaldosCalculados As DataSet
    ''' <summary>
    ''' Copy of the finished output taken at the end of LlenaDatosTablero; it replaces any table
    ''' passed to the three-argument getDashBoardPresentation.
    ''' </summary>
    Dim _dtSourcePrincipal As DataTable
    ''' <summary>
    ''' The workspace table's rows, read once per instance, that balances are summed from when no
    ''' stored procedure is configured.
    ''' </summary>
    Dim _dtWorkSpace As DataTable

    ''' <summary>
    ''' Keeps only the id. Levels are never loaded on this path, because LoadNivelesTablero is
    ''' private and only the other constructor calls it, so members that need configuration or
    ''' levels return defaults.
    ''' </summary>
    Sub New(ByVal IDTABLERO As Integer)

        Me.IdTablero_ = IDTABLERO

    End Sub

    ''' <summary>
    ''' With bObtenDatos True, loads the configuration row first and then the levels; both loaders
    ''' report problems in message boxes instead of throwing, so construction continues even when
    ''' loading fails.
    ''' </summary>
    Sub New(ByVal IDTABLERO As Integer, ByVal bObtenDatos As Boolean)

        IdTablero_ = IDTABLERO
        If bObtenDatos Then
            ' Placeholder that getConfTablero replaces with the query result for a positive id;
            ' with an id of zero or less it stays empty, and getAreaTrabajo then returns 0.
            dtConfTablero_ = New DataTable("ConfiguracionTablero")
            getConfTablero()
            ' With an id of zero or less this empty table is kept, so ValidateDashBoardLevels
            ' finds zero rows and warns.
            dtNiveles_ = New DataTable("Niveles")
            LoadNivelesTablero()
        End If

    End Sub

    Public ReadOnly Property Id() As Integer
        Get
            Return _id
        End Get
    End Property

    ''' <summary>
    ''' Returns the cached configuration rows, or loads them through getConfigTable, which also
    ''' caches them; Nothing when no configuration table name is set.
    ''' </summary>
    Public ReadOnly Property dtCONFIGURACION() As DataTable
        Get
            If _dtConfiguracion IsNot Nothing Then
                Return _dtConfiguracion
            Else
                Return getConfigTable()
            End If
        End Get
    End Property

    ''' <summary>
    ''' Name of the configuration table, used as a table name by getConfigTable, the export's annex
    ''' query and SaveaCopy; setting it does not reload rows already cached in _dtConfiguracion.
    ''' </summary>
    Public Property ARCHIVOCONFIGURACION() As String
        Get
            Return _ArchivoConfiguracion
        End Get
        Set(ByVal value As String)
            _ArchivoConfiguracion = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the instance's own level table, so changes made by a caller affect later builds.
    ''' </summary>
    Public ReadOnly Property GetNiveles() As DataTable
        Get
            Return dtNiveles_
        End Get
    End Property

    Public Property NOMBRE() As String
        Get
            Return _nombre
        End Get
        Set(ByVal value As String)
            _nombre = value
        End Set
    End Property

    ''' <summary>
    ''' Reads CVEBLOQ20 from the loaded row on every call, unlike CVEAREATRABAJO, which returns the
    ''' value copied at load time or set later; 0 when nothing is loaded or the value is null.
    ''' </summary>
    Public ReadOnly Property getAreaTrabajo() As Integer
        Get
            If dtConfTablero_ IsNot Nothing AndAlso dtConfTablero_.Rows.Count > 0 AndAlso Not IsDBNull(dtConfTablero_.Rows(0).Item("CVEBLOQ20")) Then
                Return CInt(dtConfTablero_.Rows(0).Item("CVEBLOQ20"))
            End If

            Return 0

        End Get
    End Property

    ''' <summary>
    ''' Setting this does not recreate the workspace object; SaveaCopy uses the value when it
    ''' suggests a new file name.
    ''' </summary>
    Public Property CVEAREATRABAJO() As Integer
        Get
            Return _cveAreaTrabajo
        End Get
        Set(ByVal value As Integer)
            _cveAreaTrabajo = value
        End Set
    End Property

    Public Property MENU() As Integer
        Get
            Return _menu
        End Get
        Set(ByVal value As Integer)
            _menu = value
        End Set
    End Property

    Public Property TIPO() As String
        Get
            Return _tipo
        End Get
        Set(ByVal value As String)
            _tipo = value
        End Set
    End Property

    Public Property ESTATUS() As String
        Get
            Return _estatus
        End Get
        Set(ByVal value As String)
            _estatus = value
        End Set
    End Property

    Public Property RUTAXLS() As String
        Get
            Return _rutaxls20
        End Get
        Set(ByVal value As String)
            _rutaxls20 = value
        End Set
    End Property

    Public Property XLSFORMATEADO() As String
        Get
            Return _xlsformateado20
        End Get
        Set(ByVal value As String)
            _xlsformateado20 = value
        End Set
    End Property

    Public Property CrystalReports() As String
        Get
            Return _CrystalReports
        End Get
        Set(ByVal value As String)
            _CrystalReports = value
        End Set
    End Property

    Public Property maximoDetalleCaroneERP() As Boolean
        Get
            Return _maximoDetalleCaroneERP
        End Get
        Set(ByVal value As Boolean)
            _maximoDetalleCaroneERP = value
        End Set
    End Property

    Public Property idReportCaroneERP() As Int32
        Get
            Return _idReportCaroneERP
        End Get
        Set(ByVal value As Int32)
            _idReportCaroneERP = value
        End Set
    End Property

    ''' <summary>
    ''' An empty value makes getSaldoCuenta sum the workspace table in memory and makes
    ''' load_SP_Summatories skip the procedure; otherwise balances come from the procedure's result.
    ''' </summary>
    Public Property STOREDPROCEDURE() As String
        Get
            Return _storedProcedure
        End Get
        Set(ByVal value As String)
            _storedProcedure = value
        End Set
    End Property

    Public Property BLOQUEDETALLE() As Integer
        Get
            Return _bloqdet20
        End Get
        Set(ByVal value As Integer)
            _bloqdet20 = value
        End Set
    End Property

    Public Property VISTADETALLE() As Integer
        Get
            Return _vistadet20
        End Get
        Set(ByVal value As Integer)
            _vistadet20 = value
        End Set
    End Property

    Public Property COLUMNANUMDOC() As String
        Get
            Return _colnumdoc
        End Get
        Set(ByVal value As String)
            _colnumdoc = value
        End Set
    End Property

    ''' <summary>
    ''' Changes only the field; update_AllowZeros also writes the value to the database.
    ''' </summary>
    Public Property ALLOWZEROS() As Boolean
        Get
            Return AllowZeros_
        End Get
        Set(ByVal value As Boolean)
            AllowZeros_ = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing until getConfTablero finds the configuration row; the build path and the export both
    ''' dereference it.
    ''' </summary>
    Public ReadOnly Property WorkSpace() As BusinessLayer.CLS_WorkSpace
        Get
            Return _objWS
        End Get
    End Property

    ''' <summary>
    ''' Reads the configuration row by id, inner-joined to dbMAESTRA on the workspace key, so a
    ''' dashboard whose CVEBLOQ20 has no dbMAESTRA match is reported as missing. Text columns are
    ''' trimmed; nullable numeric and flag columns keep their current values when the column is
    ''' null.
    ''' </summary>
    Public Sub getConfTablero()

        Try
            Dim sqlQuery As String
            If IdTablero_ > 0 Then
                sqlQuery = "SELECT A.*, B.TAB_ENC FROM dbEFCONF20 A INNER JOIN dbMAESTRA B ON A.CVEBLOQ20 = B.CVE_BLOQ WHERE A.ID = " & IdTablero_
                dtConfTablero_ = DataAccess.SqlHelper.ExecuteDatatable(sqlQuery, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                If dtConfTablero_ IsNot Nothing AndAlso dtConfTablero_.Rows.Count > 0 Then
                    ' These assignments convert from Object implicitly; a value that cannot
                    ' convert throws into the Catch, and the fields after it keep their previous
                    ' values.
                    _id = dtConfTablero_.Rows(0).Item("id")
                    _nombre = dtConfTablero_.Rows(0).Item("NOMBRE20").ToString.Trim
                    _ArchivoConfiguracion = dtConfTablero_.Rows(0).Item("NOMREP20").ToString.Trim
                    _storedProcedure = dtConfTablero_.Rows(0).Item("PROCEDURE20").ToString.Trim
                    If Not IsDBNull(dtConfTablero_.Rows(0).Item("CVEBLOQ20")) Then
                        _cveAreaTrabajo = CInt(dtConfTablero_.Rows(0).Item("CVEBLOQ20"))
                    End If
                    If Not IsDBNull(dtConfTablero_.Rows(0).Item("MENU20")) Then _menu = dtConfTablero_.Rows(0).Item("MENU20")
                    _estatus = dtConfTablero_.Rows(0).Item("ESTATUS").ToString.Trim
                    _tipo = dtConfTablero_.Rows(0).Item("FORREP20").ToString.Trim
                    _rutaxls20 = dtConfTablero_.Rows(0).Item("RUTAXLS20").ToString.Trim
                    _xlsformateado20 = dtConfTablero_.Rows(0).Item("XLSFORMATEADO20").ToString.Trim
                    If Not IsDBNull(dtConfTablero_.Rows(0).Item("ATTACHFORMATEADO20")) Then _attachformateado = dtConfTablero_.Rows(0).Item("ATTACHFORMATEADO20")
                    If Not IsDBNull(dtConfTablero_.Rows(0).Item("BLOQDET20")) Then _bloqdet20 = dtConfTablero_.Rows(0).Item("BLOQDET20")
                    If Not IsDBNull(dtConfTablero_.Rows(0).Item("VISTADET20")) Then _vistadet20 = dtConfTablero_.Rows(0).Item("VISTADET20")
                    _colnumdoc = dtConfTablero_.Rows(0).Item("COLNUMDOC20").ToString.Trim
                    If Not IsDBNull(dtConfTablero_.Rows(0).Item("ALLOWZEROS")) Then AllowZeros_ = dtConfTablero_.Rows(0).Item("ALLOWZEROS")
                    _prompt = dtConfTablero_.Rows(0).Item("PROMPT").ToString.Trim
                    _CrystalReports = dtConfTablero_.Rows(0).Item("CRYSTALREPORT").ToString.Trim
                    If Not IsDBNull(dtConfTablero_.Rows(0).Item("maximoDetalleCaroneERP")) Then _maximoDetalleCaroneERP = dtConfTablero_.Rows(0).Item("maximoDetalleCaroneERP")
                    If Not IsDBNull(dtConfTablero_.Rows(0).Item("idReportCaroneERP")) Then _idReportCaroneERP = dtConfTablero_.Rows(0).Item("idReportCaroneERP")

                    ' Created only after every column was read, so WorkSpace stays Nothing when
                    ' the row is missing or an earlier read fails.
                    _objWS = New BusinessLayer.CLS_WorkSpace(_cveAreaTrabajo)
                Else
                    MessageBox.Show("No pude obtener los datos de la configuración del tablero.", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función getConfTablero(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Public Function Insert() As Integer
        Dim sqlQuery As String
        Dim IdTablero As Integer
        Try
            If [GLOBAL].CONFIG IsNot Nothing AndAlso [GLOBAL].CONFIG.CONN_STRING_BOOK.Trim <> String.Empty Then
                If _nombre.Trim() <> String.Empty AndAlso _ArchivoConfiguracion.Trim() <> String.Empty Then
                    sqlQuery = "insert into dbefconf20() values();  SELECT @@IDENTITY As 'Identity'"
                Else
                    MessageBox.Show("No recibí el nombre de la plantilla", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("No recibí el parámetro de conexión a la base de datos", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            Return IdTablero
        Catch ex As Exception
            MessageBox.Show("Error en Funcion Insert: " & ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Loads the dbCONF_NIVEL rows whose TABLERO is this id; an empty result only shows a warning
    ''' and leaves dtNiveles_ as an empty table.
    ''' </summary>
    Private Sub LoadNivelesTablero()

        Try
            Dim sqlQuery As String
            If IdTablero_ > 0 Then
                sqlQuery = "SELECT * FROM dbCONF_NIVEL WHERE TABLERO = " & IdTablero_
                dtNiveles_ = DataAccess.SqlHelper.ExecuteDatatable(sqlQuery, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                If dtNiveles_ Is Nothing OrElse dtNiveles_.Rows.Count = 0 Then
                    MessageBox.Show("No encuentro la configuración de niveles del tablero.", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función LoadNivelesTablero(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Returns a new table with the level schema holding only NIVEL rows sorted by ORDEN. It is
    ''' Nothing when levels were never loaded and empty when no row has this type; ImportRow copies
    ''' rows, so edits to the result leave dtNiveles_ untouched.
    ''' </summary>
    Public Function getTablaNiveles() As DataTable

        Dim dtNivel As DataTable = Nothing
        Try
            Dim NewTable As New DataTable
            If dtNiveles_ IsNot Nothing Then
                NewTable = dtNiveles_.Clone
                Dim TablaNiveles() As DataRow = dtNiveles_.Select("TIPO = 'NIVEL'", "ORDEN", DataViewRowState.CurrentRows)
                Dim renglon As DataRow
                For Each renglon In TablaNiveles
                    NewTable.ImportRow(renglon)
                Next
                dtNivel = NewTable
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función getTablaNiveles(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return dtNivel

    End Function

    ''' <summary>
    ''' Same filtering as getTablaNiveles for DEPTO rows; CreateDashBoardBaseSP uses only the first
    ''' of them as the department column.
    ''' </summary>
    Public Function getTablaDeptos() As DataTable

        Dim dtDepto As DataTable = Nothing
        Try
            Dim NewTable As New DataTable
            If dtNiveles_ IsNot Nothing Then
                NewTable = dtNiveles_.Clone
                Dim TablaDeptos() As DataRow = dtNiveles_.Select("TIPO = 'DEPTO'", "ORDEN", DataViewRowState.CurrentRows)
                Dim renglon As DataRow
                For Each renglon In TablaDeptos
                    NewTable.ImportRow(renglon)
                Next
                dtDepto = NewTable
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función getTablaDeptos(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return dtDepto

    End Function

    ''' <summary>
    ''' DATO rows in ORDEN; their COLUMNA values become the summed value columns of the generated
    ''' procedure.
    ''' </summary>
    Public Function getTablaDatos() As DataTable

        Dim dtDatos As DataTable = Nothing
        Try
            Dim NewTable As New DataTable
            If dtNiveles_ IsNot Nothing Then
                NewTable = dtNiveles_.Clone
                Dim TablaDatos() As DataRow = dtNiveles_.Select("TIPO = 'DATO'", "ORDEN", DataViewRowState.CurrentRows)
                Dim renglon As DataRow
                For Each renglon In TablaDatos
                    NewTable.ImportRow(renglon)
                Next
                dtDatos = NewTable
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función getTablaDatos(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return dtDatos

    End Function

    ''' <summary>
    ''' FORMULA rows in ORDEN; GeneraTablaTablero reads the same rows straight from dtNiveles_
    ''' instead of calling this.
    ''' </summary>
    Public Function getTablaFormulas() As DataTable

        Dim dtFormula As DataTable = Nothing
        Try
            Dim NewTable As New DataTable
            If dtNiveles_ IsNot Nothing Then
                NewTable = dtNiveles_.Clone
                Dim TablaFormulas() As DataRow = dtNiveles_.Select("TIPO = 'FORMULA'", "ORDEN", DataViewRowState.CurrentRows)
                Dim renglon As DataRow
                For Each renglon In TablaFormulas
                    NewTable.ImportRow(renglon)
                Next
                dtFormula = NewTable
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función getTablaFormula(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return dtFormula

    End Function

    ''' <summary>
    ''' Lists id and name of active dashboards whose FORREP20 is R; the list is cached in the
    ''' instance, so dashboards added later appear only in a new instance.
    ''' </summary>
    Public Function GetAyudaTableros() As DataTable

        Dim dtTablero As DataTable = Nothing
        Try
            Dim sqlQuery As String
            If dtAyudaTableros Is Nothing Then
                sqlQuery = "SELECT ID, NOMBRE20 FROM dbEFCONF20 WHERE FORREP20 = 'R' AND ESTATUS = 'A'"
                dtAyudaTableros = DataAccess.SqlHelper.ExecuteDatatable(sqlQuery, [GLOBAL].CONFIG.CONN_STRING_BOOK)
            End If
            dtTablero = dtAyudaTableros
        Catch ex As Exception
            MessageBox.Show("Error en la función getyAyudaTableros(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return dtTablero

    End Function

    ''' <summary>
    ''' Sends the attachment delete and both status updates as one batch inside a transaction, so
    ''' the dashboard and its levels are marked D together. Returns True when the batch reports any
    ''' affected row; with an id of zero or less, or zero affected rows, the function ends without a
    ''' Return and yields False.
    ''' </summary>
    Public Function deletelogic() As Boolean

        Dim sqlQuery As String = ""
        Dim cIndice As Integer = 0

        Try

            If IdTablero_ > 0 Then

                sqlQuery = "BEGIN TRAN;"
                sqlQuery &= "DELETE dbFILESATTACH WHERE PROGRAMSEC = 'EFCONF20' AND IDSEC = " & IdTablero_ & ";"
                sqlQuery &= "UPDATE dbCONF_NIVEL SET ESTATUS = 'D' WHERE TABLERO = " & IdTablero_ & ";"
                sqlQuery &= "UPDATE dbEFCONF20 SET ESTATUS = 'D' WHERE ID = " & IdTablero_ & ";"
                sqlQuery &= "COMMIT TRAN;"

                Try

                    cIndice = DataAccess.SqlHelper.ExecuteNonQuery(sqlQuery, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                    If cIndice > 0 Then
                        Return True
                    End If
                Catch exc As Exception
                    MessageBox.Show("Error al ejecutar Actualizacion de Registros: " & exc.Message, "Aviso")
                    Return False
                End Try
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_TABLEROCONTROL.deletelogic(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The field changes before the update runs, so a failed update leaves the in-memory flag
    ''' differing from the stored one.
    ''' </summary>
    Public Sub update_AllowZeros(ByVal value As Boolean)

        Try
            AllowZeros_ = value
            Dim sqlQuery As String

            ' IIf turns the flag into the number 1 or 0 for the SQL text.
            sqlQuery = "UPDATE dbEFCONF20 SET ALLOWZEROS = " & IIf(value, 1, 0) & " WHERE ID = " & IdTablero_
            DataAccess.SqlHelper.ExecuteScalar(sqlQuery, [GLOBAL].CONFIG.CONN_STRING_BOOK)
        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_TABLEROCONTROL.update_AllowZeros(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the configuration table only when a name is set and nothing is cached yet, with the
    ''' name bracket-quoted by QuoteIdentifier. Later calls return the same table without querying;
    ''' a skipped or failed load returns Nothing, and the next call tries again.
    ''' </summary>
    Public Function getConfigTable() As DataTable

        Dim dtConfiguracion As DataTable = Nothing
        Try
            If _ArchivoConfiguracion.Trim <> String.Empty AndAlso _dtConfiguracion Is Nothing Then
                Dim sqlQuery As String = "select * from " & QuoteIdentifier(_ArchivoConfiguracion) & " order by renglon"
                _dtConfiguracion = DataAccess.SqlHelper.ExecuteDatatable(sqlQuery, [GLOBAL].CONFIG.CONN_STRING_BOOK)
            End If
            dtConfiguracion = _dtConfiguracion
        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_TABLEROCONTROL.getConfigTable(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return dtConfiguracion

    End Function

    Public ReadOnly Property StructAcumulator() As DataTable
        Get
            Return _dtStructAcum
        End Get
    End Property

    ''' <summary>
    ''' Builds the dashboard; on the first build of an instance, GeneraTablaTablero creates empty
    ''' variable and cache datasets. Order matters: procedure sums load before any balance is asked
    ''' for, the schema and _dtStructAcum exist before the accumulator is copied from them, and rows
    ''' are filled last. Returns Nothing with a message when the configuration table cannot be read.
    ''' </summary>
    Public Function getDashBoardPresentation() As DataTable

        Dim dtTablero As DataTable = Nothing
        'Cargamos las configuraciones, primero
        getConfigTable()
        ' The level check below only warns; its result is not read, so the later steps still run
        ' with whatever levels were loaded.
        If _dtConfiguracion IsNot Nothing Then

            'Validamos las filas para los niveles del dasboard
            ValidateDashBoardLevels()

            'Llenamos los datos de las fórmulas a mostrarse en el tablero
            load_SP_Summatories()
            GeneraTablaTablero()
            ' The accumulator is recreated on every build so totals never carry over from a
            ' previous call, while variables and cached balances do carry over between calls on
            ' the same instance.
            GeneraAcumuladores()
            LlenaDatosTablero()

            dtTablero = _dtTablero

        Else
            MessageBox.Show("No pude obtener la tabla de configuración del tablero de control.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Return dtTablero

    End Function

    ''' <summary>
    ''' Same build with caller-supplied datasets: NVAR results and cached balances are written into
    ''' them, so passing the same datasets to several dashboards lets one read another's named
    ''' results. On the first build of an instance, an argument given as Nothing is replaced by a
    ''' new empty dataset or table. SourcePrincipal is replaced by a copy of the result, not filled.
    ''' </summary>
    Public Function getDashBoardPresentation(ByVal Variables As DataSet, ByVal SaldosCalculados As DataSet, ByVal SourcePrincipal As DataTable) As DataTable

        Dim dtTablero As DataTable = Nothing

        _dsVariables = Variables
        _dsSaldosCalculados = SaldosCalculados
        _dtSourcePrincipal = SourcePrincipal

        'Cargamos las configuraciones, primero
        getConfigTable()
        If _dtConfiguracion IsNot Nothing Then

            'Validamos las filas para los niveles del dasboard
            ValidateDashBoardLevels()

            'Llenamos los datos de las fórmulas a mostrarse en el tablero
            load_SP_Summatories()
            GeneraTablaTablero()
            GeneraAcumuladores()
            LlenaDatosTablero()

            dtTablero = _dtTablero

        Else
            MessageBox.Show("No pude obtener la tabla de configuración del tablero de control.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Return dtTablero

    End Function

    ''' <summary>
    ''' Warns when the loaded levels have no rows, no NIVEL row or no DATO row; FORMULA and DEPTO
    ''' rows are optional. When dtNiveles_ is Nothing, no check runs at all.
    ''' </summary>
    Private Function ValidateDashBoardLevels() As Boolean

        Try
            'Se verificó  si existen los niveles.
            'Debe siempre haber al menos un nivel de sumarización.
            If dtNiveles_ IsNot Nothing Then
                If dtNiveles_ Is Nothing OrElse dtNiveles_.Rows.Count <= 0 Then
                    MessageBox.Show("No encuentro la asignación de columnas de nivel del tablero de control.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                End If

                Dim rows As DataRow()
                rows = dtNiveles_.Select("TIPO = 'NIVEL'")

                If rows.Length = 0 Then
                    MessageBox.Show("No encuentro la asignación de columnas de nivel del tablero de control.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If

                rows = dtNiveles_.Select("TIPO = 'DATO'")

                If rows.Length = 0 Then
                    MessageBox.Show("No encuentro la asignación de columnas de sumatorias del tablero de control.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CargaTablasPrincipales(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Fills _dtSumatorias from the configured procedure. When chkifTableExists reports a table
    ''' named after the workspace's original table plus an underscore and the user's initials, it
    ''' does something else. It regenerates a per-user procedure (configured name, underscore,
    ''' initials) against the workspace table and runs that instead. If regeneration returns -1,
    ''' _dtSumatorias keeps its previous value.
    ''' </summary>
    Private Sub load_SP_Summatories()

        Try
            ' Without a stored procedure getSaldoCuenta sums the workspace table itself.
            If _storedProcedure = "" Then Exit Sub
            If chkifTableExists(_objWS.OriginalWSTableName & "_" & [GLOBAL].gUsuario.Iniciales) Then
                'Nunca debe borrarse el stored procedure de este tablero porque al hacerlo, se borra la configuración de
                'Anexos y con ello, no se podra cargar la información de la table que da origen a los datos del tablero, pero no solo eso
                'sino que además, se borrarían los anexos (indicaciones) de resultado de cada detalle del tablero.
                Dim RespCreaSP As Integer = CreateDashBoardBaseSP(getTablaNiveles(), getTablaDeptos(), getTablaDatos(), _objWS.TableName, _ArchivoConfiguracion, _storedProcedure & "_" & [GLOBAL].gUsuario.Iniciales)
                If RespCreaSP >= 0 Then
                    _dtSumatorias = GetTablefromStoredProcedure(_storedProcedure & "_" & [GLOBAL].gUsuario.Iniciales)
                End If
            Else
                _dtSumatorias = GetTablefromStoredProcedure(_storedProcedure.Trim)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_TABLEROCONTROL.stablishWSTable(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the output schema once per instance: five text key columns, then a Double column and
    ''' a Double " %" column for each DATO row in ORDEN, and one computed Decimal column per FORMULA
    ''' row. Only the DATO columns go into _dtStructAcum, so percentage and formula columns never
    ''' enter accumulators or balance tables.
    ''' </summary>
    Private Sub GeneraTablaTablero()

        Dim NewColumn As DataColumn
        Try
            If _dtTablero Is Nothing Then
                _dtTablero = New DataTable("DataSource")
                _dtStructAcum = New DataTable("Acumulador")
                If _dsVariables Is Nothing Then
                    _dsVariables = New DataSet("Variables")
                End If
                If _dsSaldosCalculados Is Nothing Then
                    _dsSaldosCalculados = New DataSet("SaldosCalculados")
                End If
                If _dtSourcePrincipal Is Nothing Then
                    _dtSourcePrincipal = New DataTable("TableroPrincipal")
                End If

                With _dtTablero
                    .Columns.Add("DISPLAYMEMBER", GetType(String))
                    .Columns.Add("VALUEMEMBER", GetType(String))
                    .Columns.Add("DEPTOMEMBER", GetType(String))
                    .Columns.Add("ANEXO", GetType(String))
                    .Columns.Add("ANEXO_ICON", GetType(String))

                    Dim rows As DataRow()

                    rows = dtNiveles_.Select("TIPO = 'DATO'", "ORDEN")

                    If rows.Length > 0 Then
                        ' Example: DATO rows VENTAS then COSTO give output columns VENTAS, "VENTAS
                        ' %", COSTO and "COSTO %", and accumulator columns VENTAS and COSTO.
                        For i As Integer = 0 To rows.Length - 1
                            _dtTablero.Columns.Add(New DataColumn(rows(i)("COLUMNA").ToString.Trim, GetType(Double)))
                            _dtTablero.Columns.Add(New DataColumn(rows(i)("COLUMNA").ToString.Trim & " %", GetType(Double)))
                            _dtStructAcum.Columns.Add(New DataColumn(rows(i)("COLUMNA").ToString.Trim, GetType(Double)))
                        Next
                    End If

                    rows = dtNiveles_.Select("TIPO = 'FORMULA'", "ORDEN")

                    If rows.Length > 0 Then
                        For i As Integer = 0 To rows.Length - 1
                            ' A FORMULA row needs both a column name and an expression in
                            ' COL_DESCRI; rows missing either add no column.
                            If rows(i)("COLUMNA").ToString.Trim <> String.Empty AndAlso rows(i)("COL_DESCRI").ToString.Trim <> String.Empty Then
                                NewColumn = New DataColumn()
                                NewColumn.DataType = System.Type.GetType("System.Decimal")
                                NewColumn.DefaultValue = 0
                                NewColumn.Caption = rows(i)("COLUMNA").ToString.Trim
                                NewColumn.ColumnName = rows(i)("COLUMNA").ToString.Trim
                                ' The DataTable evaluates the expression per row from that row's
                                ' other columns, so it can refer to the DATO columns added above.
                                NewColumn.Expression = rows(i)("COL_DESCRI").ToString.Trim
                                ' A formula the DataTable cannot accept throws on Add; only that
                                ' column is skipped, and the rest of the schema is still built.
                                Try
                                    _dtTablero.Columns.Add(NewColumn)
                                Catch ex As Exception
                                    MessageBox.Show("Existe un error en la fórmula de la columna (" & rows(i)("COLUMNA").ToString.Trim & ").", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                End Try
                            End If
                        Next
                    End If

                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función GeneraTablaTablero(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Walks the configuration rows and, by the upper-cased OPER1 code, reads balances, updates
    ''' accumulator 1, stores NVAR variables and adds display rows. CNIVELD is a '|' separated level
    ''' path, DEPARTAMENTO narrows it, and C100/D100 name the account whose balance is the base of
    ''' the percentage columns. Codes not handled below add nothing.
    ''' </summary>
    Private Sub LlenaDatosTablero()

        Dim drRow As DataRow
        Dim bRender As Boolean
        Dim Saldo As DataTable
        Dim AcumNum As Integer
        Dim Saldo100 As DataTable
        Dim Descripcion As String
        Try
            'Borramos la tabla, por si hay algo anterior
            _dtTablero.Clear()
            If _dtTablero.Rows.Count = 0 Then
                If _dtConfiguracion IsNot Nothing Then
                    ' Rows are applied in the configuration query's RENGLON order, which is the
                    ' order the accumulator sees them.
                    For Each drConf As DataRow In _dtConfiguracion.Rows

                        bRender = True

                        If bRender Then

                            Select Case UCase(drConf.Item("OPER1").ToString.Trim)

                                ' N: heading row with no account and no balance, printed unless a
                                ' PRINT_ROW column exists and holds False. Its NVAR, read only
                                ' when the row prints, stores the accumulator's current totals
                                ' without changing them; an empty accumulator leaves the variable
                                ' as it was.
                                Case "N"
                                    AcumNum = 1
                                    'Solo en el caso cuando sea totalmente una descripción
                                    If Not _dtConfiguracion.Columns.Contains("PRINT_ROW") OrElse IsDBNull(drConf.Item("PRINT_ROW")) OrElse drConf.Item("PRINT_ROW") = True Then
                                        drRow = _dtTablero.NewRow
                                        'Descripción
                                        drRow("DISPLAYMEMBER") = IIf(drConf.Item("ENCABEZADO").ToString.Trim <> "", drConf.Item("ENCABEZADO").ToString.Trim, drConf.Item("CNIVELD").ToString.Trim)
                                        'Cuenta
                                        drRow("VALUEMEMBER") = ""
                                        drRow("DEPTOMEMBER") = ""
                                        'ANEXO
                                        If _dtConfiguracion.Columns.Contains("ANEXO") Then
                                            drRow("ANEXO") = drConf.Item("ANEXO").ToString.Trim
                                        End If
                                        ' A non-empty annex marks the row with icon code A;
                                        ' without an ANEXO column the cell stays null, whose
                                        ' ToString is empty, so no icon is set.
                                        If drRow("ANEXO").ToString.Trim <> String.Empty Then drRow("ANEXO_ICON") = "A"
                                        If Not IsDBNull(drConf.Item("NVAR")) Then
                                            GuardaenVariable(_dsAcum.Tables(AcumNum - 1), drConf.Item("NVAR").ToString.Trim)
                                        End If
                                        _dtTablero.Rows.Add(drRow)
                                    End If

                                ' +: adds the account's balance to the accumulator and stores that
                                ' balance, not the total, under NVAR. Unlike N, the row prints
                                ' only when a PRINT_ROW column exists and holds True, so by
                                ' default these rows just feed the next total. Example: +A 1000
                                ' then +B 200 leave 1200 in the accumulator.
                                Case "+"
                                    AcumNum = 1
                                    Saldo = getSaldoCuenta(drConf.Item("CNIVELD").ToString.Trim, drConf.Item("DEPARTAMENTO").ToString.Trim)
                                    Saldo100 = getSaldoCuenta(drConf.Item("C100").ToString.Trim, drConf.Item("D100").ToString.Trim)
                                    SumaalAcumulador(AcumNum, Saldo)
                                    'Guardamos en variable
                                    If Not IsDBNull(drConf.Item("NVAR")) Then
                                        GuardaenVariable(Saldo, drConf.Item("NVAR").ToString.Trim)
                                    End If

                                    'Solo en el caso cuando el renglón NO sea sólo de encabezado
                                    If _dtConfiguracion.Columns.Contains("PRINT_ROW") AndAlso Not IsDBNull(drConf.Item("PRINT_ROW")) AndAlso drConf.Item("PRINT_ROW") = True Then
                                        drRow = _dtTablero.NewRow
                                        'Encabezado
                                        drRow("DISPLAYMEMBER") = IIf(drConf.Item("ENCABEZADO").ToString.Trim <> "", drConf.Item("ENCABEZADO").ToString.Trim, drConf.Item("CNIVELD").ToString.Trim)
                                        drRow("VALUEMEMBER") = drConf.Item("CNIVELD").ToString.Trim
                                        drRow("DEPTOMEMBER") = drConf.Item("DEPARTAMENTO").ToString.Trim
                                        'ANEXO
                                        If _dtConfiguracion.Columns.Contains("ANEXO") Then
                                            drRow("ANEXO") = drConf.Item("ANEXO").ToString.Trim
                                        End If
                                        If drRow("ANEXO").ToString.Trim <> String.Empty Then drRow("ANEXO_ICON") = "A"
                                        'Saldo
                                        EscribeSaldoenRenglon(drRow, Saldo, Saldo100)
                                        _dtTablero.Rows.Add(drRow)
                                    End If


                                ' -: as +, but subtracts; on an empty accumulator the first value
                                ' is stored negated, so -200 right after a clear leaves -200.
                                Case "-"
                                    AcumNum = 1
                                    Saldo = getSaldoCuenta(drConf.Item("CNIVELD").ToString.Trim, drConf.Item("DEPARTAMENTO").ToString.Trim)
                                    Saldo100 = getSaldoCuenta(drConf.Item("C100").ToString.Trim, drConf.Item("D100").ToString.Trim)
                                    RestaalAcumulador(AcumNum, Saldo)
                                    'Guardamos en variable
                                    If Not IsDBNull(drConf.Item("NVAR")) Then
                                        GuardaenVariable(Saldo, drConf.Item("NVAR").ToString.Trim)
                                    End If

                                    'Solo en el caso cuando el renglón NO sea sólo de encabezado
                                    If _dtConfiguracion.Columns.Contains("PRINT_ROW") AndAlso Not IsDBNull(drConf.Item("PRINT_ROW")) AndAlso drConf.Item("PRINT_ROW") = True Then
                                        drRow = _dtTablero.NewRow
                                        'Encabezado
                                        drRow("DISPLAYMEMBER") = IIf(drConf.Item("ENCABEZADO").ToString.Trim <> "", drConf.Item("ENCABEZADO").ToString.Trim, drConf.Item("CNIVELD").ToString.Trim)
                                        'Cuenta
                                        drRow("VALUEMEMBER") = drConf.Item("CNIVELD").ToString.Trim
                                        drRow("DEPTOMEMBER") = drConf.Item("DEPARTAMENTO").ToString.Trim
                                        'ANEXO
                                        If _dtConfiguracion.Columns.Contains("ANEXO") Then
                                            drRow("ANEXO") = drConf.Item("ANEXO").ToString.Trim
                                        End If
                                        If drRow("ANEXO").ToString.Trim <> String.Empty Then drRow("ANEXO_ICON") = "A"
                                        'Saldo
                                        EscribeSaldoenRenglon(drRow, Saldo, Saldo100)
                                        _dtTablero.Rows.Add(drRow)
                                    End If

                                ' *: multiplies the accumulator column by column. An empty
                                ' accumulator is seeded with zeros rather than the balance, so a *
                                ' right after a clear gives 0, and so does every later product
                                ' until the next clear.
                                Case "*"
                                    AcumNum = 1
                                    Saldo = getSaldoCuenta(drConf.Item("CNIVELD").ToString.Trim, drConf.Item("DEPARTAMENTO").ToString.Trim)
                                    Saldo100 = getSaldoCuenta(drConf.Item("C100").ToString.Trim, drConf.Item("D100").ToString.Trim)
                                    MultiplicaalAcumulador(AcumNum, Saldo)
                                    'Guardamos en variable
                                    If Not IsDBNull(drConf.Item("NVAR")) Then
                                        GuardaenVariable(Saldo, drConf.Item("NVAR").ToString.Trim)
                                    End If

                                    'Solo en el caso cuando el renglón NO sea sólo de encabezado
                                    If _dtConfiguracion.Columns.Contains("PRINT_ROW") AndAlso Not IsDBNull(drConf.Item("PRINT_ROW")) AndAlso drConf.Item("PRINT_ROW") = True Then
                                        drRow = _dtTablero.NewRow
                                        'Encabezado
                                        drRow("DISPLAYMEMBER") = IIf(drConf.Item("ENCABEZADO").ToString.Trim <> "", drConf.Item("ENCABEZADO").ToString.Trim, drConf.Item("CNIVELD").ToString.Trim)
                                        'Cuenta
                                        drRow("VALUEMEMBER") = drConf.Item("CNIVELD").ToString.Trim
                                        drRow("DEPTOMEMBER") = drConf.Item("DEPARTAMENTO").ToString.Trim
                                        'ANEXO
                                        If _dtConfiguracion.Columns.Contains("ANEXO") Then
                                            drRow("ANEXO") = drConf.Item("ANEXO").ToString.Trim
                                        End If
                                        If drRow("ANEXO").ToString.Trim <> String.Empty Then drRow("ANEXO_ICON") = "A"
                                        'Saldo
                                        EscribeSaldoenRenglon(drRow, Saldo, Saldo100)
                                        _dtTablero.Rows.Add(drRow)
                                    End If


                                ' /: divides the accumulator by the balance, with the same zero
                                ' seeding as *. Double division by zero gives infinity or NaN;
                                ' when that total is shown, EscribeSaldoenRenglon writes 0 for
                                ' NaN.
                                Case "/"
                                    AcumNum = 1
                                    Saldo = getSaldoCuenta(drConf.Item("CNIVELD").ToString.Trim, drConf.Item("DEPARTAMENTO").ToString.Trim)
                                    Saldo100 = getSaldoCuenta(drConf.Item("C100").ToString.Trim, drConf.Item("D100").ToString.Trim)
                                    DividealAcumulador(AcumNum, Saldo)
                                    'Guardamos en variable
                                    If Not IsDBNull(drConf.Item("NVAR")) Then
                                        GuardaenVariable(Saldo, drConf.Item("NVAR").ToString.Trim)
                                    End If

                                    'Solo en el caso cuando el renglón NO sea sólo de encabezado
                                    If _dtConfiguracion.Columns.Contains("PRINT_ROW") AndAlso Not IsDBNull(drConf.Item("PRINT_ROW")) AndAlso drConf.Item("PRINT_ROW") = True Then
                                        drRow = _dtTablero.NewRow
                                        'Encabezado 
                                        drRow("DISPLAYMEMBER") = IIf(drConf.Item("ENCABEZADO").ToString.Trim <> "", drConf.Item("ENCABEZADO").ToString.Trim, drConf.Item("CNIVELD").ToString.Trim)
                                        'Cuenta
                                        drRow("VALUEMEMBER") = drConf.Item("CNIVELD").ToString.Trim
                                        drRow("DEPTOMEMBER") = drConf.Item("DEPARTAMENTO").ToString.Trim
                                        'ANEXO
                                        If _dtConfiguracion.Columns.Contains("ANEXO") Then
                                            drRow("ANEXO") = drConf.Item("ANEXO").ToString.Trim
                                        End If
                                        If drRow("ANEXO").ToString.Trim <> String.Empty Then drRow("ANEXO_ICON") = "A"
                                        'Saldo
                                        EscribeSaldoenRenglon(drRow, Saldo, Saldo100)
                                        _dtTablero.Rows.Add(drRow)
                                    End If

                                ' D: expands the account into detail rows through DetailAccount,
                                ' which adds each row's balance to the accumulator itself; no row
                                ' is written for the configuration line, and NVAR is not read
                                ' here.
                                Case "D"
                                    AcumNum = 1
                                    Saldo100 = getSaldoCuenta(drConf.Item("C100").ToString.Trim, drConf.Item("D100").ToString.Trim)
                                    Descripcion = IIf(drConf.Item("ENCABEZADO").ToString.Trim <> "", drConf.Item("ENCABEZADO").ToString.Trim, drConf.Item("CNIVELD").ToString.Trim)

                                    DetailAccount(drConf.Item("CNIVELD").ToString.Trim, Descripcion, drConf.Item("DEPARTAMENTO").ToString.Trim, Saldo100)

                                ' M: printed whatever PRINT_ROW says. The row shows the account's
                                ' own balance and then that balance is added to the accumulator,
                                ' so the shown value is the account, not the running total.
                                Case "M"
                                    AcumNum = 1
                                    'Cuando lo que se solicita es Mostrar el valor destino, le usamos el valor que tiene el ACUMULADOR1
                                    'Siempre se guarda el saldo original del de la cuenta inicialmente automáticamente.

                                    'Creamos un nuevo renglón
                                    drRow = _dtTablero.NewRow
                                    'Variables para acumular
                                    drRow("DISPLAYMEMBER") = IIf(drConf.Item("ENCABEZADO").ToString.Trim <> "", drConf.Item("ENCABEZADO").ToString.Trim, drConf.Item("CNIVELD").ToString.Trim)
                                    drRow("VALUEMEMBER") = drConf.Item("CNIVELD").ToString.Trim
                                    drRow("DEPTOMEMBER") = drConf.Item("DEPARTAMENTO").ToString.Trim
                                    'ANEXO
                                    If _dtConfiguracion.Columns.Contains("ANEXO") Then
                                        drRow("ANEXO") = drConf.Item("ANEXO").ToString.Trim
                                    End If
                                    If drRow("ANEXO").ToString.Trim <> String.Empty Then drRow("ANEXO_ICON") = "A"
                                    'Obtenemos el Saldo de las Cuentas indicadas
                                    Saldo = getSaldoCuenta(drConf.Item("CNIVELD").ToString.Trim, drConf.Item("DEPARTAMENTO").ToString.Trim)
                                    Saldo100 = getSaldoCuenta(drConf.Item("C100").ToString.Trim, drConf.Item("D100").ToString.Trim)
                                    'Guardamos el valor que éste acumulador contenía al final
                                    EscribeSaldoenRenglon(drRow, Saldo, Saldo100)
                                    'Acumulamos las cuentas indicadas
                                    SumaalAcumulador(AcumNum, Saldo)
                                    'Guardamos en variable
                                    If Not IsDBNull(drConf.Item("NVAR")) Then
                                        GuardaenVariable(Saldo, drConf.Item("NVAR").ToString.Trim)
                                    End If

                                    _dtTablero.Rows.Add(drRow)

                                ' R: printed like M, but the balance is subtracted from the
                                ' accumulator; the row itself still shows the balance as read.
                                Case "R"
                                    AcumNum = 1
                                    'Agregamos un nuevo renglón con Encabezado, cuenta y departamento

                                    'Creamos un renglón vacío para agregar el encabezado
                                    drRow = _dtTablero.NewRow
                                    drRow("DISPLAYMEMBER") = IIf(drConf.Item("ENCABEZADO").ToString.Trim <> "", drConf.Item("ENCABEZADO").ToString.Trim, drConf.Item("CNIVELD").ToString.Trim)
                                    drRow("VALUEMEMBER") = drConf.Item("CNIVELD").ToString.Trim
                                    drRow("DEPTOMEMBER") = drConf.Item("DEPARTAMENTO").ToString.Trim
                                    'ANEXO
                                    If _dtConfiguracion.Columns.Contains("ANEXO") Then
                                        drRow("ANEXO") = drConf.Item("ANEXO").ToString.Trim
                                    End If
                                    If drRow("ANEXO").ToString.Trim <> String.Empty Then drRow("ANEXO_ICON") = "A"
                                    Saldo = getSaldoCuenta(drConf.Item("CNIVELD").ToString.Trim, drConf.Item("DEPARTAMENTO").ToString.Trim)
                                    Saldo100 = getSaldoCuenta(drConf.Item("C100").ToString.Trim, drConf.Item("D100").ToString.Trim)
                                    EscribeSaldoenRenglon(drRow, Saldo, Saldo100)
                                    RestaalAcumulador(AcumNum, Saldo)

                                    'Guardamos en variable
                                    If Not IsDBNull(drConf.Item("NVAR")) Then
                                        GuardaenVariable(Saldo, drConf.Item("NVAR").ToString.Trim)
                                    End If

                                    _dtTablero.Rows.Add(drRow)

                                ' =: adds the account's balance (an empty CNIVELD adds nothing),
                                ' stores the total under NVAR and prints it unless PRINT_ROW
                                ' exists and is False. It then clears the accumulator so the next
                                ' group starts empty. Example: +A 100, +B 50, then = with an empty
                                ' CNIVELD prints 150.
                                Case "="
                                    AcumNum = 1
                                    'Cambia el acumulador 1 por lo que está en el acumulador 2
                                    SumaalAcumulador(AcumNum, getSaldoCuenta(drConf.Item("CNIVELD").ToString.Trim, drConf.Item("DEPARTAMENTO").ToString.Trim))
                                    Saldo100 = getSaldoCuenta(drConf.Item("C100").ToString.Trim, drConf.Item("D100").ToString.Trim)

                                    'Guardamos en variable
                                    If Not IsDBNull(drConf.Item("NVAR")) Then
                                        GuardaenVariable(_dsAcum.Tables(AcumNum - 1), drConf.Item("NVAR").ToString.Trim)
                                    End If

                                    'Solo en el caso cuando el renglón NO sea sólo de encabezado
                                    If Not _dtConfiguracion.Columns.Contains("PRINT_ROW") OrElse IsDBNull(drConf.Item("PRINT_ROW")) OrElse drConf.Item("PRINT_ROW") = True Then
                                        drRow = _dtTablero.NewRow
                                        drRow("DISPLAYMEMBER") = IIf(drConf.Item("ENCABEZADO").ToString.Trim <> "", drConf.Item("ENCABEZADO").ToString.Trim, drConf.Item("CNIVELD").ToString.Trim)
                                        drRow("VALUEMEMBER") = drConf.Item("CNIVELD").ToString.Trim
                                        drRow("DEPTOMEMBER") = drConf.Item("DEPARTAMENTO").ToString.Trim
                                        'ANEXO
                                        If _dtConfiguracion.Columns.Contains("ANEXO") Then
                                            drRow("ANEXO") = drConf.Item("ANEXO").ToString.Trim
                                        End If
                                        If drRow("ANEXO").ToString.Trim <> String.Empty Then drRow("ANEXO_ICON") = "A"
                                        ' The printed values are the accumulator's row, and the
                                        ' percentage columns divide it by the C100 balance.
                                        EscribeSaldoenRenglon(drRow, _dsAcum.Tables(AcumNum - 1), Saldo100)
                                        _dtTablero.Rows.Add(drRow)
                                    End If

                                    LimpiaAcumulador(AcumNum)

                                ' T: like = but always printed and followed by a blank spacer row;
                                ' the total is written into the row and stored under NVAR before
                                ' the accumulator is cleared.
                                Case "T"
                                    AcumNum = 1
                                    'Renglón de total con el acumulador, seguido de un renglón vacío
                                    drRow = _dtTablero.NewRow
                                    drRow("DISPLAYMEMBER") = IIf(drConf.Item("ENCABEZADO").ToString.Trim <> "", drConf.Item("ENCABEZADO").ToString.Trim, drConf.Item("CNIVELD").ToString.Trim)
                                    drRow("VALUEMEMBER") = drConf.Item("CNIVELD").ToString.Trim
                                    drRow("DEPTOMEMBER") = drConf.Item("DEPARTAMENTO").ToString.Trim
                                    'ANEXO
                                    If _dtConfiguracion.Columns.Contains("ANEXO") Then
                                        drRow("ANEXO") = drConf.Item("ANEXO").ToString.Trim
                                    End If
                                    If drRow("ANEXO").ToString.Trim <> String.Empty Then drRow("ANEXO_ICON") = "A"
                                    SumaalAcumulador(AcumNum, getSaldoCuenta(drConf.Item("CNIVELD").ToString.Trim, drConf.Item("DEPARTAMENTO").ToString.Trim))
                                    Saldo100 = getSaldoCuenta(drConf.Item("C100").ToString.Trim, drConf.Item("D100").ToString.Trim)
                                    EscribeSaldoenRenglon(drRow, _dsAcum.Tables(AcumNum - 1), Saldo100)

                                    'Guardamos en variable
                                    If Not IsDBNull(drConf.Item("NVAR")) Then
                                        GuardaenVariable(_dsAcum.Tables(AcumNum - 1), drConf.Item("NVAR").ToString.Trim)
                                    End If

                                    LimpiaAcumulador(AcumNum)
                                    _dtTablero.Rows.Add(drRow)

                                    ' Spacer row: only the two key columns get empty strings; the
                                    ' value columns stay null.
                                    drRow = _dtTablero.NewRow
                                    drRow("DISPLAYMEMBER") = ""
                                    drRow("VALUEMEMBER") = ""
                                    _dtTablero.Rows.Add(drRow)

                                ' S: adds the balance, stores the resulting total under NVAR and
                                ' clears the accumulator without printing anything. Example: +A
                                ' 100, +B 50, then S with NVAR X stores 150 under X, and a later +
                                ' row whose CNIVELD is X reads 150 through getSaldoCuenta.
                                Case "S"
                                    AcumNum = 1
                                    'Cambia el acumulador 1 por la sumatoria de lo que está en el acumulador 2 y lo que se alcanzó en todos los niveles                          

                                    'Sumamos a lo que ya tenía el acumulador 1 + lo de esta cuenta en particular
                                    SumaalAcumulador(AcumNum, getSaldoCuenta(drConf.Item("CNIVELD").ToString.Trim, drConf.Item("DEPARTAMENTO").ToString.Trim))

                                    Saldo100 = getSaldoCuenta(drConf.Item("C100").ToString.Trim, drConf.Item("D100").ToString.Trim)

                                    'Guardamos en variable
                                    If Not IsDBNull(drConf.Item("NVAR")) Then
                                        GuardaenVariable(_dsAcum.Tables(AcumNum - 1), drConf.Item("NVAR").ToString.Trim)
                                    End If

                                    LimpiaAcumulador(AcumNum)

                            End Select

                        End If
                    Next

                    'Asignamos la tabla para asignarla a un dataview.
                    If _dtTablero IsNot Nothing Then
                        ' Copy, so later changes to the output table do not reach
                        ' _dtSourcePrincipal.
                        _dtSourcePrincipal = _dtTablero.Copy()
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función LlenaDatosTablero(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Replaces the accumulator dataset with one table copied from _dtStructAcum, so each build
    ''' starts with an empty accumulator 1. When _dtStructAcum is Nothing the dataset stays empty,
    ''' and the accumulator helpers do nothing because their table-count check fails.
    ''' </summary>
    Private Sub GeneraAcumuladores()

        Try
            _dsAcum = New DataSet("Acumuladores")
            If _dtStructAcum IsNot Nothing Then
                Dim dtAcumulador As New DataTable("Acum1")
                dtAcumulador = _dtStructAcum.Copy()
                _dsAcum.Tables.Add(dtAcumulador)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función GeneraAcumuladores(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Stores a balance row under a variable name: the first time as a renamed copy, later by
    ''' replacing that table's rows in place. Copying matters when the source is the accumulator,
    ''' which = and T and S clear right after storing; without a copy the stored value would be
    ''' erased. Empty names and balances without rows leave any existing variable unchanged.
    ''' </summary>
    Private Sub GuardaenVariable(ByVal Saldo As DataTable, ByVal Variable As String)

        Try
            Dim dtSaldo As DataTable
            If Variable.Trim <> String.Empty AndAlso Saldo IsNot Nothing AndAlso Saldo.Rows.Count > 0 Then
                If _dsVariables.Tables(Variable) Is Nothing Then
                    dtSaldo = Saldo.Copy()
                    dtSaldo.TableName = Variable
                    _dsVariables.Tables.Add(dtSaldo)
                Else
                    ' ImportRow copies each row, so clearing the source afterwards does not touch
                    ' the stored values.
                    _dsVariables.Tables(Variable).Rows.Clear()
                    For Each drSaldo As DataRow In Saldo.Rows
                        _dsVariables.Tables(Variable).ImportRow(drSaldo)
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función GuardaenVariable(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Returns a single-row table shaped like _dtStructAcum with the DATO sums for a '|' separated
    ''' account path and optional department. Lookup order: a variable whose name equals the whole
    ''' account text, then the cache under "account|department", then a fresh sum, which is cached.
    ''' An empty account returns a table with no rows, which the accumulator and row writers skip;
    ''' after an error the function returns Nothing.
    ''' </summary>
    Private Function getSaldoCuenta(ByVal Cuentas As String, ByVal Departamento As String) As DataTable

        Dim Filtro As String = ""
        Dim dtNuevo As DataTable
        Dim arCuentas() As String
        Dim renglones() As DataRow
        Try

            ' Escaping happens before any key is built, so variable and cache names use the
            ' escaped text.
            Cuentas = Funciones.sqlEscape(Cuentas)
            Departamento = Funciones.sqlEscape(Departamento)
            ' Example: "100|20" splits into two parts, matched in order against the first two
            ' NIVEL columns sorted by ORDEN.
            arCuentas = Split(Cuentas, "|")

            ' Clone copies only the schema, so the result starts with no rows.
            dtNuevo = _dtStructAcum.Clone()

            If Cuentas <> String.Empty Then

                'Verificamos si existe una variable con el mismo nombre de alguna cuenta y si es así, tomamos el valor guardado en la misma.
                If _dsVariables.Tables(Cuentas) IsNot Nothing AndAlso _dsVariables.Tables(Cuentas).Rows.Count > 0 Then
                    dtNuevo.ImportRow(_dsVariables.Tables(Cuentas).Rows(0))
                    Return dtNuevo
                Else
                    'Verificamos si, ya está buscada en el DataSet, no buscarlo
                    If _dsSaldosCalculados.Tables(Cuentas & "|" & Departamento) IsNot Nothing AndAlso _dsSaldosCalculados.Tables(Cuentas & "|" & Departamento).Rows.Count > 0 Then
                        dtNuevo.ImportRow(_dsSaldosCalculados.Tables(Cuentas & "|" & Departamento).Rows(0))
                        Return dtNuevo
                    End If
                    Dim Tipo As String
                    Dim dcGen As DataColumn
                    Dim drNewRow As DataRow
                    Dim dtGenerado As DataTable
                    'Si nos llegó un Stored Procedure, entonces buscamos el saldo por medio de él y, si no, lo buscamos por directamente de la tabla del workspace
                    If _storedProcedure = "" Then
                        If _dtWorkSpace Is Nothing Then _dtWorkSpace = DataAccess.SqlHelper.ExecuteDatatable("select * from " & QuoteIdentifier(_objWS.TableName), [GLOBAL].CONFIG.CONN_STRING_BOOK)
                        renglones = dtNiveles_.Select("TIPO = 'NIVEL'", "ORDEN")
                        'Sólo si la cantidad de datos a sumarizar > o = a los que requiero para sumarizar, se realiza el proceso.
                        If renglones.Length >= arCuentas.Length Then
                            For i As Integer = 0 To arCuentas.Length - 1
                                'Revisamos cuál es el tipo de dato que se encuentra a agrupar
                                dcGen = _dtWorkSpace.Columns(renglones(i)("COLUMNA").ToString.Trim)
                                Tipo = dcGen.DataType.ToString.Trim
                                ' Text and date columns get quoted values in the DataTable filter,
                                ' all others bare values; a non-numeric part against a numeric
                                ' column makes every Compute fail, leaving the values null.
                                If Tipo = "System.String" Or Tipo = "System.DateTime" Then
                                    Filtro &= renglones(i)("COLUMNA").ToString.Trim & " = '" & arCuentas(i).Trim & "' AND "
                                Else
                                    Filtro &= renglones(i)("COLUMNA").ToString.Trim & " = " & arCuentas(i).Trim & " AND "
                                End If
                            Next

                            'Llenamos el depto
                            If Departamento.Trim <> String.Empty Then
                                renglones = dtNiveles_.Select("TIPO = 'DEPTO'")
                                If renglones.Length > 0 Then
                                    'Revisamos cuál es el tipo de dato que se encuentra a agrupar
                                    dcGen = _dtWorkSpace.Columns(renglones(0)("COLUMNA").ToString.Trim)
                                    Tipo = dcGen.DataType.ToString.Trim
                                    If Tipo = "System.String" Or Tipo = "System.DateTime" Then
                                        Filtro &= renglones(0)("COLUMNA").ToString.Trim & " = '" & Departamento.Trim & "' AND "
                                    Else
                                        Filtro &= renglones(0)("COLUMNA").ToString.Trim & " = " & Departamento.Trim & " AND "
                                    End If
                                End If
                            End If

                            ' Drops the trailing " AND " (five characters). Example: levels CTA
                            ' (text) and SUB (numeric) with "100|20" give the filter CTA = '100'
                            ' AND SUB = 20.
                            Filtro = Mid(Filtro, 1, Filtro.Length - 5)
                            drNewRow = dtNuevo.NewRow
                            For Each dCol As DataColumn In dtNuevo.Columns
                                Try
                                    ' Each DATO column is summed over the filtered rows; no match
                                    ' gives null, and a failing Compute is swallowed and also
                                    ' leaves null, which EscribeSaldoenRenglon later shows as 0.
                                    drNewRow(dCol.ColumnName.Trim) = _dtWorkSpace.Compute("SUM(" & dCol.ColumnName.Trim & ")", Filtro)
                                Catch
                                End Try
                            Next
                            dtNuevo.Rows.Add(drNewRow)
                        End If

                    Else
                        ' Procedure path: the row is added even when nothing matches, so an
                        ' unknown account yields one row of nulls rather than no row.
                        drNewRow = dtNuevo.NewRow
                        'debe sacar la información de la tabla SQL generada
                        If _dtSumatorias IsNot Nothing Then
                            ' CUENTA99 must equal the whole account text, and DEPTO99 is compared
                            ' only when a department is given; without one, the first row for that
                            ' account is taken, whatever its DEPTO99.
                            renglones = _dtSumatorias.Select("CUENTA99 = '" & Cuentas & "'" & IIf(Departamento.Trim <> "", " and DEPTO99 = '" & Departamento & "'", ""))
                            If renglones.Length > 0 Then
                                For Each dtColumn As DataColumn In _dtSumatorias.Columns

                                    If dtColumn.ColumnName.ToUpper.Trim <> "CUENTA99" AndAlso dtColumn.ColumnName.ToUpper.Trim <> "DEPTO99" Then
                                        Try
                                            ' Nulls become 0 here; result columns that are not in
                                            ' _dtStructAcum make the assignment throw, and the
                                            ' empty Catch skips them.
                                            drNewRow(dtColumn.ColumnName.Trim) = IIf(Not IsDBNull(renglones(0)(dtColumn.ColumnName.Trim)), renglones(0)(dtColumn.ColumnName.Trim), 0)
                                        Catch
                                        End Try
                                    End If
                                Next
                            End If
                        End If
                        dtNuevo.Rows.Add(drNewRow)
                    End If


                    'Una vez obtenidos los saldos acumulados por la cuenta, guardamos para que quede en el cache del DataSet
                    If _dsSaldosCalculados.Tables(Cuentas & "|" & Departamento) Is Nothing Then
                        dtGenerado = New DataTable
                        dtGenerado = dtNuevo.Copy()
                        dtGenerado.TableName = Cuentas & "|" & Departamento
                        _dsSaldosCalculados.Tables.Add(dtGenerado)
                    End If

                End If
            End If

            Return dtNuevo

        Catch ex As Exception
            MessageBox.Show("Error en la función getSaldoCuenta(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Adds a balance row to accumulator i, counted from 1, column by column. The first value after
    ''' a clear seeds the row with nulls turned into 0; after that, a null on either side makes the
    ''' addition throw and leaves that column unchanged. Example: empty, then 100, then 50 gives
    ''' 150.
    ''' </summary>
    Private Sub SumaalAcumulador(ByVal i As Integer, ByVal dtSaldos As DataTable)

        Dim drNvaFila As DataRow
        Try
            ' Nothing or a balance with no rows leaves the accumulator unchanged, and the
            ' table-count check keeps i within the dataset.
            If dtSaldos IsNot Nothing AndAlso dtSaldos.Rows.Count > 0 AndAlso _dsAcum.Tables.Count >= i Then
                If _dsAcum.Tables(i - 1).Rows.Count > 0 Then
                    For Each dtCol As DataColumn In _dsAcum.Tables(i - 1).Columns
                        Try
                            _dsAcum.Tables(i - 1).Rows(0).Item(dtCol.ColumnName.Trim) += dtSaldos.Rows(0).Item(dtCol.ColumnName.Trim)
                        Catch ex As Exception
                        End Try

                    Next
                Else
                    drNvaFila = _dsAcum.Tables(i - 1).NewRow()
                    For Each dtCol As DataColumn In _dsAcum.Tables(i - 1).Columns
                        Try
                            drNvaFila(dtCol.ColumnName.Trim) = IIf(Not IsDBNull(dtSaldos.Rows(0).Item(dtCol.ColumnName.Trim)), dtSaldos.Rows(0).Item(dtCol.ColumnName.Trim), 0)
                        Catch ex As Exception
                        End Try
                    Next
                    _dsAcum.Tables(i - 1).Rows.Add(drNvaFila)

                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función SumaalAcumulador(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Writes each balance column into the output row and sets the matching " %" column to balance
    ''' divided by base balance, as a fraction: 250 over a base of 1000 writes 0.25. A null or NaN
    ''' balance is written as 0. The percentage is 0 when the base is missing, null, non-numeric or
    ''' zero, and any failure for a column writes 0 to both of its cells.
    ''' </summary>
    Private Sub EscribeSaldoenRenglon(ByVal nRow As DataRow, ByVal Saldo As DataTable, ByVal Porcentaje As DataTable)

        Try
            If Saldo IsNot Nothing AndAlso Saldo.Rows.Count > 0 AndAlso nRow IsNot Nothing Then
                For Each dtCol As DataColumn In Saldo.Columns
                    Try
                        'NOTA: estuve guardando en algún momento nulos en el saldo y por ello, debo verificar si el saldo a escribir
                        'es o no diferente de Nulo (en lugar de Double.NaN) y si lo es, entonces pongo un 0
                        nRow(dtCol.ColumnName.Trim) = IIf(Not IsDBNull(Saldo.Rows(0).Item(dtCol.ColumnName.Trim)) AndAlso Not Double.IsNaN(CDbl(Saldo.Rows(0).Item(dtCol.ColumnName.Trim))), Saldo.Rows(0).Item(dtCol.ColumnName.Trim), 0)
                        'Verifiquemos que tengamos algo en porcentaje
                        If Not IsDBNull(Saldo.Rows(0).Item(dtCol.ColumnName.Trim)) AndAlso IsNumeric(Saldo.Rows(0).Item(dtCol.ColumnName.Trim)) AndAlso Porcentaje IsNot Nothing AndAlso Porcentaje.Rows.Count > 0 AndAlso Not IsDBNull(Porcentaje.Rows(0).Item(dtCol.ColumnName.Trim)) AndAlso IsNumeric(Porcentaje.Rows(0).Item(dtCol.ColumnName.Trim)) AndAlso CDbl(Porcentaje.Rows(0).Item(dtCol.ColumnName.Trim)) <> 0 Then
                            nRow(dtCol.ColumnName.Trim & " %") = Saldo.Rows(0).Item(dtCol.ColumnName.Trim) / Porcentaje.Rows(0).Item(dtCol.ColumnName.Trim)
                        Else
                            nRow(dtCol.ColumnName.Trim & " %") = 0
                        End If
                    Catch ex As Exception
                        nRow(dtCol.ColumnName.Trim) = 0
                        nRow(dtCol.ColumnName.Trim & " %") = 0
                    End Try
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función EscribeSaldoenRenglon(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Adds one output row per workspace row matching a partial or full account path, each with its
    ''' own balance and a percentage against the same base, and adds each balance to accumulator 1.
    ''' A full path already held as a variable or cached balance becomes one row labelled with the
    ''' configuration's description. Otherwise a parameterized query returns raw DATO values without
    ''' grouping, so rows sharing an account appear separately. A path with more parts than NIVEL
    ''' levels adds nothing.
    ''' </summary>
    Private Sub DetailAccount(ByVal Account As String, ByVal AccountDescription As String, ByVal Department As String, ByVal dtPorcentaje As DataTable)

        Dim dtSaldo As DataTable
        Dim dtSaldoNivel As DataTable
        Dim dtGen As DataTable
        Dim Renglones() As DataRow
        Dim Renglones1() As DataRow
        Dim drColumn As DataColumn
        Dim arCuentas() As String
        Dim WhereCondition As String = ""
        Dim TypeColumn As String = ""
        Dim sqlQuery As String = ""
        Dim Selection As String = ""
        Dim Lastconcat As String
        Dim i As Integer
        Dim f As Integer
        Dim drNew As DataRow
        Dim Parametros As New List(Of SqlClient.SqlParameter)
        Try
            If Account.Trim <> String.Empty Then
                arCuentas = Split(Account, "|")

                dtSaldo = _dtStructAcum.Clone()
                ' The workspace structure supplies the level columns looked up below; a level name
                ' missing there sends the method to its Catch.
                dtGen = _objWS.getTableStruct

                'Verificamos que la cantidad de cuentas a sumarizar, sea mayor o igual a los elementos de la cuenta que me pasaron
                'Si es menor, significa que no pueden haberse tomado muchos elementos para la cuenta.
                Renglones = dtNiveles_.Select("TIPO = 'NIVEL'", "ORDEN", DataViewRowState.CurrentRows)
                If Renglones.Length >= arCuentas.Length Then
                    'Revisamos que la longitud del arreglo de cuentas, coincida con los niveles dados
                    'Si son iguales, entonces ya la consulta tendría la totalidad de los filtros y, en consecuencia, el mismo Account
                    If Renglones.Length = arCuentas.Length Then
                        'Verificamos si existe una variable con el mismo nombre de alguna cuenta y si es así, tomamos el valor guardado en la misma.
                        If _dsVariables.Tables(Account) IsNot Nothing AndAlso _dsVariables.Tables(Account).Rows.Count > 0 Then
                            dtSaldo.ImportRow(_dsVariables.Tables(Account).Rows(0))
                            drNew = _dtTablero.NewRow
                            drNew("DISPLAYMEMBER") = AccountDescription
                            drNew("VALUEMEMBER") = Account
                            drNew("DEPTOMEMBER") = Department
                            EscribeSaldoenRenglon(drNew, dtSaldo, dtPorcentaje)
                            _dtTablero.Rows.Add(drNew)
                            SumaalAcumulador(1, dtSaldo)
                            Exit Sub
                        Else
                            If _dsSaldosCalculados.Tables(Account & "|" & Department) IsNot Nothing AndAlso _dsSaldosCalculados.Tables(Account & "|" & Department).Rows.Count > 0 Then
                                dtSaldo.ImportRow(_dsSaldosCalculados.Tables(Account & "|" & Department).Rows(0))

                                drNew = _dtTablero.NewRow
                                drNew("DISPLAYMEMBER") = AccountDescription
                                drNew("VALUEMEMBER") = Account
                                drNew("DEPTOMEMBER") = Department
                                EscribeSaldoenRenglon(drNew, dtSaldo, dtPorcentaje)
                                _dtTablero.Rows.Add(drNew)
                                SumaalAcumulador(1, dtSaldo)

                                Exit Sub
                            End If
                        End If
                    End If

                    For i = 0 To arCuentas.Length - 1

                        drColumn = dtGen.Columns(Renglones(i)("COLUMNA").ToString.Trim)
                        TypeColumn = drColumn.DataType.ToString.Trim

                        WhereCondition = WhereCondition & IIf(WhereCondition.Trim <> String.Empty, " AND " & Renglones(i)("COLUMNA").ToString.Trim & " = @filtro" & i, Renglones(i)("COLUMNA").ToString.Trim & " = @filtro" & i)
                        ' One parameter per path part: @filtro0 for the first NIVEL column in
                        ' ORDEN, @filtro1 for the second, and so on, each passed as trimmed text.
                        Parametros.Add(New SqlClient.SqlParameter("@filtro" & i, arCuentas(i).Trim))
                    Next

                    If Department.Trim <> String.Empty Then
                        Renglones1 = dtNiveles_.Select("TIPO = 'DEPTO'")
                        If Renglones1.Length > 0 Then
                            drColumn = dtGen.Columns(Renglones1(0)("COLUMNA").ToString.Trim)
                            TypeColumn = drColumn.DataType.ToString.Trim

                            WhereCondition = WhereCondition & IIf(WhereCondition.Trim <> String.Empty, " AND " & Renglones1(0)("COLUMNA").ToString.Trim & " = @departamento", Renglones1(0)("COLUMNA").ToString.Trim & " = @departamento")
                            Parametros.Add(New SqlClient.SqlParameter("@departamento", Department.Trim))
                        End If
                    End If

                    If Renglones(Renglones.Length - 1)("col_descri").ToString.Trim <> "" Then
                        ' When the last level has COL_DESCRI, the description is its code, two
                        ' spaces and that column.
                        Selection = Selection & "RTRIM(CONVERT(nvarchar(100), " & Renglones(Renglones.Length - 1)("columna").ToString.Trim & ")) COLLATE DATABASE_DEFAULT + '  ' + RTRIM(CONVERT(nvarchar(100), " & Renglones(Renglones.Length - 1)("col_descri").ToString.Trim & ")) COLLATE DATABASE_DEFAULT as AccountDescription"
                    Else
                        Selection = Selection & Renglones(Renglones.Length - 1)("columna").ToString.Trim & " as AccountDescription"
                    End If

                    Lastconcat = ""

                    For f = 0 To Renglones.Length - 1
                        ' The account is rebuilt as every NIVEL column joined with '|', the same
                        ' format used in CNIVELD. Each level column is turned into text first, so
                        ' numeric level columns join as well.
                        Lastconcat = Lastconcat & IIf(Lastconcat.Trim = "", "RTRIM(CONVERT(nvarchar(100), " & Renglones(f)("columna").ToString.Trim & ")) COLLATE DATABASE_DEFAULT", " + '|' + RTRIM(CONVERT(nvarchar(100), " & Renglones(f)("columna").ToString.Trim & ")) COLLATE DATABASE_DEFAULT")
                    Next

                    If Lastconcat.Trim <> "" Then
                        Selection = Selection & ", " & Lastconcat & " as Account"
                    End If

                    ' Value columns come straight from each workspace row, one per DATO column,
                    ' with no SUM.
                    For Each drColumn In dtSaldo.Columns
                        Selection = Selection & IIf(Selection.Trim <> String.Empty, ", " & drColumn.ColumnName, drColumn.ColumnName)
                    Next


                    ' Example with levels CTA and SUB, DATO VENTAS and path "100": select SUB as
                    ' AccountDescription, CTA and SUB as text joined by '|' as Account, and VENTAS
                    ' from the workspace table where CTA = @filtro0.
                    sqlQuery = "select " & Selection & " from " & _objWS.TableName & " where " & WhereCondition

                    Dim dtTemp As New DataTable
                    Using SqlConx As New SqlClient.SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
                        Using SqlCom As New SqlClient.SqlCommand(sqlQuery, SqlConx)
                            SqlCom.Parameters.AddRange(Parametros.ToArray())
                            Using SqlDa As New SqlClient.SqlDataAdapter(SqlCom)
                                SqlDa.Fill(dtTemp)
                            End Using
                        End Using
                    End Using

                    If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then

                        For Each drTemp As DataRow In dtTemp.Rows

                            dtSaldoNivel = _dtStructAcum.Clone()

                            ' ImportRow matches columns by name, so only the DATO values land in
                            ' the balance table; the description and account columns have no place
                            ' there.
                            dtSaldoNivel.ImportRow(drTemp)

                            drNew = _dtTablero.NewRow
                            drNew("DISPLAYMEMBER") = drTemp("accountdescription").ToString.Trim
                            drNew("VALUEMEMBER") = drTemp("Account").ToString.Trim
                            drNew("DEPTOMEMBER") = Department
                            EscribeSaldoenRenglon(drNew, dtSaldoNivel, dtPorcentaje)
                            _dtTablero.Rows.Add(drNew)
                            SumaalAcumulador(1, dtSaldoNivel)
                            'Una vez obtenidos los saldos acumulados por la cuenta, guardamos para que quede en el cache del DataSet
                            If _dsSaldosCalculados.Tables(drTemp("Account").ToString.Trim & "|" & Department) Is Nothing Then
                                dtGen = dtSaldoNivel.Copy()
                                dtGen.TableName = drTemp("Account").ToString.Trim & "|" & Department
                                _dsSaldosCalculados.Tables.Add(dtGen)
                            End If


                        Next
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función DetailAccount(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Subtracts a balance row from accumulator i column by column. On an empty accumulator the row
    ''' is seeded with the negated balance, so a - or R row right after a clear starts negative; a
    ''' null value cannot be negated, and that column stays null.
    ''' </summary>
    Private Sub RestaalAcumulador(ByVal i As Integer, ByVal dtSaldos As DataTable)

        Dim drNvaFila As DataRow
        Try
            If dtSaldos IsNot Nothing AndAlso dtSaldos.Rows.Count > 0 AndAlso _dsAcum.Tables.Count >= i Then
                If _dsAcum.Tables(i - 1).Rows.Count > 0 Then
                    For Each dtCol As DataColumn In _dsAcum.Tables(i - 1).Columns
                        Try
                            _dsAcum.Tables(i - 1).Rows(0).Item(dtCol.ColumnName.Trim) -= dtSaldos.Rows(0).Item(dtCol.ColumnName.Trim)
                        Catch ex As Exception
                        End Try
                    Next
                Else
                    drNvaFila = _dsAcum.Tables(i - 1).NewRow()
                    For Each dtCol As DataColumn In _dsAcum.Tables(i - 1).Columns
                        Try
                            drNvaFila(dtCol.ColumnName.Trim) = dtSaldos.Rows(0).Item(dtCol.ColumnName.Trim) * -1
                        Catch ex As Exception
                        End Try
                    Next
                    _dsAcum.Tables(i - 1).Rows.Add(drNvaFila)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función RestaalAcumulador(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Multiplies accumulator i by the balance column by column, skipping any column where either
    ''' side is null; on an empty accumulator the seed is a row of zeros, not the balance.
    ''' </summary>
    Private Sub MultiplicaalAcumulador(ByVal i As Integer, ByVal dtSaldos As DataTable)

        Dim drNvaFila As DataRow
        Try
            If dtSaldos IsNot Nothing AndAlso dtSaldos.Rows.Count > 0 AndAlso _dsAcum.Tables.Count >= i Then
                If _dsAcum.Tables(i - 1).Rows.Count > 0 Then
                    For Each dtCol As DataColumn In _dsAcum.Tables(i - 1).Columns
                        Try
                            _dsAcum.Tables(i - 1).Rows(0).Item(dtCol.ColumnName.Trim) *= dtSaldos.Rows(0).Item(dtCol.ColumnName.Trim)
                        Catch ex As Exception
                        End Try
                    Next
                Else
                    drNvaFila = _dsAcum.Tables(i - 1).NewRow()
                    For Each dtCol As DataColumn In _dsAcum.Tables(i - 1).Columns
                        Try
                            drNvaFila(dtCol.ColumnName.Trim) = 0
                        Catch ex As Exception
                        End Try
                    Next
                    _dsAcum.Tables(i - 1).Rows.Add(drNvaFila)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función MultiplicaalAcumulador(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Divides accumulator i by the balance column by column. The columns are Double, so a zero
    ''' divisor yields infinity or NaN instead of an error; an empty accumulator is seeded with
    ''' zeros, and 0 divided by 0 gives NaN.
    ''' </summary>
    Private Sub DividealAcumulador(ByVal i As Integer, ByVal dtSaldos As DataTable)

        Dim drNvaFila As DataRow
        Try
            If dtSaldos IsNot Nothing AndAlso dtSaldos.Rows.Count > 0 AndAlso _dsAcum.Tables.Count >= i Then
                If _dsAcum.Tables(i - 1).Rows.Count > 0 Then
                    For Each dtCol As DataColumn In _dsAcum.Tables(i - 1).Columns
                        Try
                            _dsAcum.Tables(i - 1).Rows(0).Item(dtCol.ColumnName.Trim) /= dtSaldos.Rows(0).Item(dtCol.ColumnName.Trim)
                        Catch ex As Exception
                        End Try
                    Next
                Else
                    drNvaFila = _dsAcum.Tables(i - 1).NewRow()
                    For Each dtCol As DataColumn In _dsAcum.Tables(i - 1).Columns
                        Try
                            drNvaFila(dtCol.ColumnName.Trim) = 0
                        Catch ex As Exception
                        End Try
                    Next
                    _dsAcum.Tables(i - 1).Rows.Add(drNvaFila)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función DividealAcumulador(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Removes the accumulator's row so the next operation seeds it again; LlenaDatosTablero calls
    ''' it after the total codes =, T and S.
    ''' </summary>
    Private Sub LimpiaAcumulador(ByVal numAcumulador As Integer)

        Try
            If numAcumulador <= _dsAcum.Tables.Count AndAlso _dsAcum.Tables(numAcumulador - 1) IsNot Nothing Then
                _dsAcum.Tables(numAcumulador - 1).Clear()
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función LimpiaAcumulador(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Copies this dashboard as a new dbEFCONF20 row with its level rows, either reusing the
    ''' configuration table or copying it under a new name. It then generates a procedure named with
    ''' the prefix and the new id and records that name. Nothing is written unless the dialog
    ''' reports SELECCIONOK. The copy and the procedure are separate steps, so a procedure failure
    ''' leaves the new dashboard with an empty PROCEDURE20.
    ''' </summary>
    Public Sub SaveaCopy()

        Try
            Dim objCopia As New frmCopiarTablero
            Dim dtResult As DataTable
            Dim sqlQuery As String = ""
            Dim NombreArchivo As String = ""
            Dim NombreTablero As String = ""
            Dim IdTablero As Integer
            Dim ArchivoConfRandom As Integer = 0
            Dim UsaNombreExistente As Boolean = False

            With objCopia
                If MessageBox.Show("¿Desea Copiar usando el mismo Archivo de Configuración de Fórmulas del Tablero?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    UsaNombreExistente = True
                End If

                If Not UsaNombreExistente Then
                    ' Three random digits are joined as text, but the result is kept in an
                    ' Integer, so leading zeros drop: digits 0, 4, 7 give 47, and 0, 0, 0 give 0.
                    Dim rn As Random = New Random(Now.Millisecond)
                    'Generamos el Archivo de Configuración aleatorio
                    For i = 1 To 3
                        ArchivoConfRandom = CStr(ArchivoConfRandom) & CStr(rn.Next(0, 10))
                    Next
                End If

                ' A new file name is cut to 19 characters and the dashboard name to 49 before being
                ' shown. The user may still edit both in the dialog.
                .txtArchivoConfiguracion.Text = IIf(Not UsaNombreExistente, (ModFunciones.sqlEscape(Mid("dbEFC" & _cveAreaTrabajo & ArchivoConfRandom, 1, 19))), ModFunciones.sqlEscape(_ArchivoConfiguracion))
                ' When the existing file is reused, its name cannot be edited in the dialog.
                .txtArchivoConfiguracion.ReadOnly = UsaNombreExistente
                .txtNombreTablero.Text = ModFunciones.sqlEscape(Mid(_nombre & "_" & ArchivoConfRandom, 1, 49))
                .ShowDialog()
                If .SELECCIONOK Then

                    NombreArchivo = .txtArchivoConfiguracion.Text.Trim()
                    NombreTablero = .txtNombreTablero.Text.Trim()

                    'Insertamos el tablero solicitado
                    sqlQuery = "begin tran" & vbCrLf
                    sqlQuery &= "declare @ntablero int;" & vbCrLf
                    ' The new row copies the listed columns from the current row, except the name
                    ' and file, which come from parameters, and PROCEDURE20, which starts empty
                    ' until the procedure exists.
                    sqlQuery &= "insert into dbefconf20(nombre20, nomrep20, numemp20, cvetin20, menu20, estatus, forrep20, cvebloq20, rutaxls20, xlsformateado20, attachformateado20, procedure20, bloqdet20, vistadet20, colnumdoc20, allowzeros) select @nombre, @archivo, numemp20, cvetin20, menu20, estatus, forrep20, cvebloq20, rutaxls20, xlsformateado20, attachformateado20, '', bloqdet20, vistadet20, colnumdoc20, allowzeros from dbefconf20 where id = " & IdTablero_ & ";" & vbCrLf
                    ' @@identity supplies the new id; the level rows and table copy run only when
                    ' it is positive.
                    sqlQuery &= "set @ntablero = @@identity;" & vbCrLf
                    sqlQuery &= "if @ntablero > 0" & vbCrLf
                    sqlQuery &= "begin" & vbCrLf
                    sqlQuery &= "insert into dbconf_nivel(columna, col_descri, tipo, orden, tablero, estatus, ocultar) select columna, col_descri, tipo, orden, @ntablero, estatus, ocultar from dbconf_nivel where tablero = " & IdTablero_ & "; " & vbCrLf
                    ' The configuration table is copied with SELECT INTO only for a new name that
                    ' differs from the current one ignoring case; both names are bracketed with
                    ' ']' doubled.
                    sqlQuery &= IIf(Not UsaNombreExistente AndAlso NombreArchivo.Trim.ToUpper <> Me._ArchivoConfiguracion.Trim.ToUpper, "select * into [" & NombreArchivo.Replace("]", "]]") & "] from [" & _ArchivoConfiguracion.Replace("]", "]]") & "];" & vbCrLf, "")
                    sqlQuery &= "end" & vbCrLf
                    sqlQuery &= "commit tran" & vbCrLf

                    sqlQuery &= "-- AGREGAR LA COLUMNA PRIMARY KEY EN LA TABLA " & vbCrLf
                    ' After the commit, a primary key on ID is added only when the named table
                    ' exists and has no key-constraint columns yet, so a reused table that already
                    ' has a key gets no second one.
                    sqlQuery &= "if exists(select table_name from information_schema.tables where table_name = @archivo) and not exists(select * from information_schema.KEY_COLUMN_USAGE where table_name = @archivo)" + vbCrLf
                    sqlQuery &= "ALTER TABLE [dbo].[" & NombreArchivo.Replace("]", "]]") & "] ADD " + vbCrLf
                    sqlQuery &= "CONSTRAINT [PK_" & NombreArchivo.Replace("]", "]]") & "] PRIMARY KEY  CLUSTERED " + vbCrLf
                    sqlQuery &= "(" + vbCrLf
                    sqlQuery &= "[ID]" + vbCrLf
                    sqlQuery &= ") WITH  FILLFACTOR = 90  ON [PRIMARY]"
                    sqlQuery &= vbCrLf

                    ' The only statement in the batch that returns rows, so Fill reads the new id
                    ' from it.
                    sqlQuery &= "select @ntablero as Tablero"

                    dtResult = New DataTable
                    Using SqlConx As New SqlClient.SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
                        Using SqlCom As New SqlClient.SqlCommand(sqlQuery, SqlConx)
                            SqlCom.Parameters.AddWithValue("@nombre", NombreTablero)
                            SqlCom.Parameters.AddWithValue("@archivo", NombreArchivo)
                            Using SqlDa As New SqlClient.SqlDataAdapter(SqlCom)
                                SqlDa.Fill(dtResult)
                            End Using
                        End Using
                    End Using

                    If dtResult IsNot Nothing AndAlso dtResult.Rows.Count > 0 AndAlso dtResult.Columns.Contains("Tablero") AndAlso Not IsDBNull(dtResult.Rows(0).Item("Tablero")) AndAlso dtResult.Rows(0).Item("Tablero") > 0 Then
                        IdTablero = dtResult.Rows(0).Item("Tablero")
                        'Proceso 1.- Creamos el Stored Procedure
                        Dim intSPAcciones As Integer

                        ' The procedure is built from this instance's levels, which match the rows
                        ' just copied, and reads the new configuration table name.
                        intSPAcciones = CreateDashBoardBaseSP(getTablaNiveles, getTablaDeptos, getTablaDatos, _objWS.TableName, NombreArchivo, SPBASENAME() & IdTablero)

                        If intSPAcciones = 0 Then
                            ' ExecuteNonQuery must report exactly one updated row for the copy to
                            ' count as complete.
                            sqlQuery = "update dbefconf20 set procedure20 = '" & SPBASENAME() & IdTablero & "' where id = " & IdTablero & vbCrLf
                            intSPAcciones = DataAccess.SqlHelper.ExecuteNonQuery(sqlQuery, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                            If intSPAcciones <> 1 Then
                                MessageBox.Show("Ocurrió un error al tratar de crear el stored procedure para este tablero, favor de intentar más tarde..", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                        Else
                            MessageBox.Show("Ocurrió un error al tratar de crear el stored procedure para este tablero, favor de intentar más tarde..", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                        MessageBox.Show("Tablero copiado correctamente")
                    Else
                        MessageBox.Show("Ocurrió un error al tratar de copiar el tablero, favor de consultarlo con su administrador.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                End If

            End With

        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_TABLEROCONTROL.SaveaCopy(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Runs a parameterless stored procedure with a 999-second command timeout and returns its
    ''' first result set; on error it shows the message and returns Nothing.
    ''' </summary>
    Public Shared Function GetTablefromStoredProcedure(ByVal StoredProcedure As String) As DataTable

        Dim SqlConx As SqlClient.SqlConnection = Nothing
        Dim SqlCom As SqlClient.SqlCommand = Nothing
        Dim SqlDa As SqlClient.SqlDataAdapter = Nothing
        Dim SqlDt As New DataTable
        Dim dtReturn As DataTable = Nothing

        Try

            SqlConx = New SqlClient.SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
            SqlConx.Open()

            SqlCom = New SqlClient.SqlCommand
            SqlCom.Connection = SqlConx
            SqlCom.CommandTimeout = 999
            SqlCom.CommandType = CommandType.StoredProcedure
            SqlCom.CommandText = StoredProcedure

            SqlDa = New SqlClient.SqlDataAdapter(SqlCom)
            SqlDa.Fill(SqlDt)
            dtReturn = SqlDt

        Catch ex As Exception
            MessageBox.Show("CLS_TABLEROCONTROL.GetTablefromStoredProcedure : " & ex.Message)
        Finally
            If SqlConx IsNot Nothing Then SqlConx.Close()
            If SqlCom IsNot Nothing Then SqlCom.Dispose()
            If SqlDa IsNot Nothing Then SqlDa.Dispose()
            SqlDt.Dispose()
            If SqlConx IsNot Nothing Then SqlConx.Dispose()
        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' All active dbEFCONF20 rows, of every FORREP20 type.
    ''' </summary>
    Public Shared Function getAllTablerosandFolders() As DataTable

        Dim dtTablero As DataTable = Nothing
        Try
            Dim sqlCmd As String
            sqlCmd = "SELECT * FROM dbEFCONF20 WHERE ESTATUS = 'A';"

            Dim dtTemp As DataTable = DataAccess.SqlHelper.ExecuteDatatable(sqlCmd, [GLOBAL].CONFIG.CONN_STRING_BOOK)

            dtTablero = dtTemp
        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_TABLEROCONTROL.getAllTablerosandFolders(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return dtTablero

    End Function

    ''' <summary>
    ''' Generates and runs CREATE or ALTER for a procedure that precomputes per-account sums. The
    ''' procedure walks the configuration table in RENGLON order. For each CNIVELD and C100 path not
    ''' yet summed, it splits on '|' and inserts a #SUMATORIAS row whose DATO sums cover the rows
    ''' matching the first n level columns. Returns 0 after the script runs, -1 when inputs are
    ''' missing or anything fails.
    ''' </summary>
    Public Shared Function CreateDashBoardBaseSP(ByVal dtNiveles As DataTable, ByVal dtDepartamento As DataTable, ByVal dtDatos As DataTable, ByVal WSTable As String, ByVal ConfigTable As String, ByVal SPName As String) As Integer

        'Generación de los parámetros
        Dim ParametrosNiveles As String = ""
        Dim SelectList As String = ""
        Dim SumFormulas As String = ""
        Dim sqlSumatoria1 As String = ""
        Dim sqlSumatoria3 As String = ""
        Dim sqlfiltro As String = ""
        Dim sqlfiltro1 As String = ""
        Dim sqlfiltro2 As String = ""

        '--- Generación de los querys para obtener los datos
        Dim acumulador1 As String = ""
        Dim acumulador2 As String = ""

        Dim Dato As DataRow()
        Dim oDato As Object

        Dim AlterSP As String
        Dim FullSP As String
        Dim Cabecera As String
        Dim Existe As Boolean = False
        Dim intValor As Integer
        Try
            If dtNiveles IsNot Nothing AndAlso dtDepartamento IsNot Nothing AndAlso dtDatos IsNot Nothing Then
                'FILTROS
                Dato = dtDatos.Select("", "ORDEN", System.Data.DataViewRowState.CurrentRows)
                If Dato.Length > 0 Then
                    For Each row As DataRow In Dato
                        ' Each DATO column appears three ways: as a float column of #SUMATORIAS,
                        ' in the insert column list, and as SUM([col]). All three lists follow the
                        ' same ORDEN, so the values line up.
                        ParametrosNiveles &= IIf(ParametrosNiveles.Trim = String.Empty, "[" & row.Item("COLUMNA").ToString.Trim & "] float", ", [" & row.Item("COLUMNA").ToString.Trim & "] float")
                        SelectList &= IIf(SelectList.Trim = String.Empty, "[" & row.Item("COLUMNA").ToString.Trim & "]", ", [" & row.Item("COLUMNA").ToString.Trim & "]")
                        SumFormulas &= IIf(SumFormulas.Trim = String.Empty, "SUM([" & row.Item("COLUMNA").ToString.Trim & "])", ", SUM([" & row.Item("COLUMNA").ToString.Trim & "])")
                    Next
                Else
                    MessageBox.Show("No recibí los datos a desplegar en el tablero")
                    Exit Try
                End If

                Dato = dtDepartamento.Select("", "", System.Data.DataViewRowState.CurrentRows)

                If Dato.Length > 0 Then
                    ' Only the first DEPTO row is used; the two fragments filter that column
                    ' either by the row's department or by the percentage base's department.
                    sqlfiltro1 = sqlfiltro1 & " AND [" & Dato(0).Item("COLUMNA").ToString.Trim & "] = @departamento"
                    sqlfiltro2 = sqlfiltro2 & " AND [" & Dato(0).Item("COLUMNA").ToString.Trim & "] = @d100"
                End If

                Dato = dtNiveles.Select("", "ORDEN", System.Data.DataViewRowState.CurrentRows)

                If Dato.Length > 0 Then
                    ' acumulador1 sums the percentage base (C100/D100) and acumulador2 the row's
                    ' own account; the WHERE clause built below completes both.
                    acumulador1 = "          " & "INSERT #SUMATORIAS (CUENTA99, DEPTO99, " & SelectList & ")" & " SELECT @c100, @d100, " & SumFormulas & " FROM " & WSTable & " WHERE "
                    acumulador2 = "           " & "INSERT #SUMATORIAS (CUENTA99, DEPTO99, " & SelectList & ")" & " SELECT @cniveld, @departamento, " & SumFormulas & " FROM " & WSTable & " WHERE "
                    For i As Integer = 0 To Dato.Length - 1
                        'Creamos el filtro
                        sqlfiltro = sqlfiltro & IIf(i = 0, "[" & Dato(i).Item("COLUMNA").ToString.Trim & "] = @Filtro" & i + 1, " AND [" & Dato(i).Item("COLUMNA").ToString.Trim & "] = @Filtro" & i + 1)
                        ' With a department column, each block chooses at run time between the
                        ' plain filter and the filter plus department, depending on whether the
                        ' department value is empty.
                        If sqlfiltro1 <> String.Empty Then
                            'INCLUIR DEPARTAMENTO
                            sqlSumatoria1 &= "  " & "IF @ContFiltros = " & i + 1 & vbCrLf
                            sqlSumatoria1 &= "  " & "BEGIN" & vbCrLf
                            sqlSumatoria1 &= "  " & "    " & "IF @d100 = ''" & vbCrLf
                            sqlSumatoria1 &= acumulador1 & sqlfiltro & vbCrLf
                            sqlSumatoria1 &= "  " & "    " & "ELSE" & vbCrLf
                            sqlSumatoria1 &= acumulador1 & sqlfiltro & sqlfiltro2 & vbCrLf
                            sqlSumatoria1 &= "  " & "END" & vbCrLf
                            sqlSumatoria1 &= vbCrLf

                            'INCLUIR DEPARTAMENTO
                            sqlSumatoria3 &= "IF @ContFiltros = " & i + 1 & vbCrLf
                            sqlSumatoria3 &= "  " & "BEGIN" & vbCrLf
                            sqlSumatoria3 &= "  " & "    " & "IF @departamento = ''" & vbCrLf
                            sqlSumatoria3 &= acumulador2 & sqlfiltro & vbCrLf
                            sqlSumatoria3 &= "  " & "    " & "ELSE" & vbCrLf
                            sqlSumatoria3 &= acumulador2 & sqlfiltro & sqlfiltro1 & vbCrLf
                            sqlSumatoria3 &= "  " & "END" & vbCrLf
                            sqlSumatoria3 &= vbCrLf
                        Else
                            ' Without a department column, the T-SQL IF governs only the single
                            ' INSERT on the next line, so no BEGIN/END is needed.
                            sqlSumatoria1 &= "" & "IF @ContFiltros = " & i + 1 & vbCrLf
                            sqlSumatoria1 &= acumulador1 & sqlfiltro & vbCrLf
                            sqlSumatoria1 &= vbCrLf

                            sqlSumatoria3 &= "" & "IF @ContFiltros = " & i + 1 & vbCrLf
                            sqlSumatoria3 &= acumulador2 & sqlfiltro & vbCrLf
                            sqlSumatoria3 &= vbCrLf
                        End If
                    Next
                Else
                    MessageBox.Show("No recibí los niveles de sumarización.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Try
                End If

                ' OBJECT_ID decides between ALTER and CREATE, so regenerating an existing
                ' procedure replaces it in place.
                AlterSP = "IF OBJECT_ID('dbo." & SPName & "') IS NOT NULL " & vbCrLf
                AlterSP &= "SELECT 1 AS RESPUESTA; ELSE SELECT 0 AS RESPUESTA;"
                oDato = DataAccess.SqlHelper.ExecuteScalar(AlterSP, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                If oDato IsNot Nothing AndAlso IsNumeric(oDato) AndAlso oDato = 1 Then
                    Cabecera = String.Format("ALTER PROCEDURE [dbo].[{0}] {1}", SPName, vbCrLf)
                    Existe = True
                Else
                    Cabecera = "CREATE PROCEDURE [dbo].[" & SPName & "] " & vbCrLf
                    Existe = False
                End If

                'Sentencias del SP
                FullSP = "-- Author:" & vbTab & vbTab & "Ing. Juan Perez" & vbCrLf
                FullSP &= "-- Create date: " & vbTab & vbTab & Now & vbCrLf
                FullSP &= "-- Description:" & vbTab & "Proceso de Generación del Tablero de Control" & vbCrLf
                FullSP &= "-- Clase/Modulo: CLS_TABLEROCONTROL" & vbCrLf
                FullSP &= "-- =============================================" & vbCrLf
                FullSP &= Cabecera
                FullSP &= vbCrLf
                FullSP &= "AS" & vbCrLf
                FullSP &= "BEGIN" & vbCrLf
                FullSP &= "-- SET NOCOUNT ON added to prevent extra result sets from" & vbCrLf
                FullSP &= "-- interfering with SELECT statements." & vbCrLf
                FullSP &= "SET NOCOUNT ON;" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "/*****************************************************************************************" & vbCrLf
                FullSP &= "Variables" & vbCrLf
                FullSP &= "******************************************************************************************/" & vbCrLf
                FullSP &= "DECLARE @encabezado nvarchar(50)" & vbCrLf
                FullSP &= "DECLARE @cniveld nvarchar(300)" & vbCrLf
                FullSP &= "DECLARE @departamento nvarchar(100)" & vbCrLf
                FullSP &= "DECLARE @oper1 nvarchar(10)" & vbCrLf
                FullSP &= "DECLARE @c100 nvarchar(300)" & vbCrLf
                FullSP &= "DECLARE @d100 nvarchar(100)" & vbCrLf
                FullSP &= "DECLARE @nvar int" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "DECLARE @contador int" & vbCrLf
                FullSP &= "DECLARE @Valor nvarchar(100)" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "-- FILTROS PARA HACER SUMATORIAS" & vbCrLf
                ' Only nine filter variables are declared. A path part after the ninth is counted
                ' in @ContFiltros but not kept, and a count above the number of NIVEL rows matches
                ' no block, so that account gets no #SUMATORIAS row and reads as 0.
                FullSP &= "DECLARE @Filtro1 nvarchar(100)" & vbCrLf
                FullSP &= "DECLARE @Filtro2 nvarchar(100)" & vbCrLf
                FullSP &= "DECLARE @Filtro3 nvarchar(100)" & vbCrLf
                FullSP &= "DECLARE @Filtro4 nvarchar(100)" & vbCrLf
                FullSP &= "DECLARE @Filtro5 nvarchar(100)" & vbCrLf
                FullSP &= "DECLARE @Filtro6 nvarchar(100)" & vbCrLf
                FullSP &= "DECLARE @Filtro7 nvarchar(100)" & vbCrLf
                FullSP &= "DECLARE @Filtro8 nvarchar(100)" & vbCrLf
                FullSP &= "DECLARE @Filtro9 nvarchar(100)" & vbCrLf
                FullSP &= "DECLARE @ContFiltros int" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "select @contador = isnull(@contador,0)" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "CREATE TABLE #FILTROS" & vbCrLf
                FullSP &= "(" & vbCrLf
                FullSP &= "[VALOR] nvarchar(100)" & vbCrLf
                FullSP &= ")" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "CREATE TABLE #SUMATORIAS" & vbCrLf
                FullSP &= "(" & vbCrLf
                FullSP &= "[CUENTA99] nvarchar(1000)," & vbCrLf
                FullSP &= "[DEPTO99] nvarchar(100)," & vbCrLf
                FullSP &= ParametrosNiveles
                FullSP &= ")" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "" & vbCrLf
                ' The cursor reads the configuration table named by ConfigTable, quoted by
                ' QuoteIdentifier, in RENGLON order.
                FullSP &= "DECLARE #CONF_TABLERO_CURSOR CURSOR LOCAL" & vbCrLf
                FullSP &= "FOR " & vbCrLf
                FullSP &= "SELECT RTRIM(ENCABEZADO), RTRIM(CNIVELD), RTRIM(DEPARTAMENTO), RTRIM(OPER1), RTRIM(C100), RTRIM(D100), NVAR FROM " & QuoteIdentifier(ConfigTable) & " ORDER BY RENGLON" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "OPEN #CONF_TABLERO_CURSOR" & vbCrLf
                FullSP &= "FETCH #CONF_TABLERO_CURSOR" & vbCrLf
                FullSP &= "INTO @encabezado, @cniveld, @departamento, @oper1, @c100, @d100, @nvar" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "WHILE @@FETCH_STATUS = 0" & vbCrLf
                FullSP &= "BEGIN" & vbCrLf
                FullSP &= "SET @ContFiltros = 0" & vbCrLf
                FullSP &= "SET @Filtro1 = ''" & vbCrLf
                FullSP &= "SET @Filtro2 = ''" & vbCrLf
                FullSP &= "SET @Filtro3 = ''" & vbCrLf
                FullSP &= "SET @Filtro4 = ''" & vbCrLf
                FullSP &= "SET @Filtro5 = ''" & vbCrLf
                FullSP &= "SET @Filtro6 = ''" & vbCrLf
                FullSP &= "SET @Filtro7 = ''" & vbCrLf
                FullSP &= "SET @Filtro8 = ''" & vbCrLf
                FullSP &= "SET @Filtro9 = ''" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "-- No olvidarse de los departamentos!!!" & vbCrLf
                ' Null departments become '' so the existence check and the CUENTA99/DEPTO99
                ' comparison also work for rows without a department.
                FullSP &= "select @departamento = isnull(@departamento,'')" & vbCrLf
                FullSP &= "select @d100 = isnull(@d100,'')" & vbCrLf
                FullSP &= "" & vbCrLf
                ' Each account and department pair is summed once per run; repeated CNIVELD rows
                ' reuse the first #SUMATORIAS row.
                FullSP &= "IF @cniveld is not null AND @cniveld <> '' AND NOT EXISTS(SELECT CUENTA99 FROM #SUMATORIAS WHERE CUENTA99 = @cniveld AND DEPTO99 = @Departamento)" & vbCrLf
                FullSP &= "BEGIN" & vbCrLf
                FullSP &= "TRUNCATE TABLE #FILTROS" & vbCrLf
                ' UTILfn_Split is a database function that must exist; the cursor below assigns
                ' the parts to @Filtro1, @Filtro2 and so on as they are fetched.
                FullSP &= "INSERT #FILTROS (VALOR) SELECT VALUE FROM UTILfn_Split(@cniveld, '|')" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "DECLARE #FILTROS_CURSOR CURSOR LOCAL" & vbCrLf
                FullSP &= "FOR " & vbCrLf
                FullSP &= "SELECT * FROM #FILTROS" & vbCrLf
                FullSP &= "OPEN #FILTROS_CURSOR" & vbCrLf
                FullSP &= "FETCH #FILTROS_CURSOR" & vbCrLf
                FullSP &= "INTO @Valor" & vbCrLf
                FullSP &= "WHILE @@FETCH_STATUS = 0" & vbCrLf
                FullSP &= "BEGIN" & vbCrLf
                FullSP &= "SET @ContFiltros = @ContFiltros + 1" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "IF @ContFiltros = 1" & vbTab & "SET @Filtro1 = @Valor" & vbCrLf
                FullSP &= "IF @ContFiltros = 2" & vbTab & "SET @Filtro2 = @Valor" & vbCrLf
                FullSP &= "IF @ContFiltros = 3" & vbTab & "SET @Filtro3 = @Valor" & vbCrLf
                FullSP &= "IF @ContFiltros = 4" & vbTab & "SET @Filtro4 = @Valor" & vbCrLf
                FullSP &= "IF @ContFiltros = 5" & vbTab & "SET @Filtro5 = @Valor" & vbCrLf
                FullSP &= "IF @ContFiltros = 6" & vbTab & "SET @Filtro6 = @Valor" & vbCrLf
                FullSP &= "IF @ContFiltros = 7" & vbTab & "SET @Filtro7 = @Valor" & vbCrLf
                FullSP &= "IF @ContFiltros = 8" & vbTab & "SET @Filtro8 = @Valor" & vbCrLf
                FullSP &= "IF @ContFiltros = 9" & vbTab & "SET @Filtro9 = @Valor" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "FETCH #FILTROS_CURSOR" & vbCrLf
                FullSP &= "INTO @Valor" & vbCrLf
                FullSP &= "End" & vbCrLf
                FullSP &= "CLOSE #FILTROS_CURSOR" & vbCrLf
                FullSP &= "DEALLOCATE #FILTROS_CURSOR" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= sqlSumatoria3
                FullSP &= "End" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "SET @ContFiltros = 0" & vbCrLf
                FullSP &= "SET @Filtro1 = ''" & vbCrLf
                FullSP &= "SET @Filtro2 = ''" & vbCrLf
                FullSP &= "SET @Filtro3 = ''" & vbCrLf
                FullSP &= "SET @Filtro4 = ''" & vbCrLf
                FullSP &= "SET @Filtro5 = ''" & vbCrLf
                FullSP &= "SET @Filtro6 = ''" & vbCrLf
                FullSP &= "SET @Filtro7 = ''" & vbCrLf
                FullSP &= "SET @Filtro8 = ''" & vbCrLf
                FullSP &= "SET @Filtro9 = ''" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "-- No olvidarse de los departamentos!!!" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "/******************** CUENTAS PARA PORCENTAJE ************************************/" & vbCrLf
                ' The base account's check compares only CUENTA99, so a C100 path already summed
                ' for any department, or already present as some row's own account, is not summed
                ' again.
                FullSP &= "IF @c100 is not null AND @c100 <> '' AND NOT EXISTS(SELECT CUENTA99 FROM #SUMATORIAS WHERE CUENTA99 = @c100)" & vbCrLf
                FullSP &= "BEGIN" & vbCrLf
                FullSP &= "TRUNCATE TABLE #FILTROS" & vbCrLf
                FullSP &= "INSERT #FILTROS (VALOR) SELECT VALUE FROM UTILfn_Split(@c100, '|')" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "DECLARE #FILTROS_CURSOR CURSOR LOCAL" & vbCrLf
                FullSP &= "FOR " & vbCrLf
                FullSP &= "SELECT * FROM #FILTROS" & vbCrLf
                FullSP &= "OPEN #FILTROS_CURSOR" & vbCrLf
                FullSP &= "FETCH #FILTROS_CURSOR" & vbCrLf
                FullSP &= "INTO @Valor" & vbCrLf
                FullSP &= "WHILE @@FETCH_STATUS = 0" & vbCrLf
                FullSP &= "BEGIN" & vbCrLf
                FullSP &= "SET @ContFiltros = @ContFiltros + 1" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "IF @ContFiltros = 1" & vbTab & "SET @Filtro1 = @Valor" & vbCrLf
                FullSP &= "IF @ContFiltros = 2" & vbTab & "SET @Filtro2 = @Valor" & vbCrLf
                FullSP &= "IF @ContFiltros = 3" & vbTab & "SET @Filtro3 = @Valor" & vbCrLf
                FullSP &= "IF @ContFiltros = 4" & vbTab & "SET @Filtro4 = @Valor" & vbCrLf
                FullSP &= "IF @ContFiltros = 5" & vbTab & "SET @Filtro5 = @Valor" & vbCrLf
                FullSP &= "IF @ContFiltros = 6" & vbTab & "SET @Filtro6 = @Valor" & vbCrLf
                FullSP &= "IF @ContFiltros = 7" & vbTab & "SET @Filtro7 = @Valor" & vbCrLf
                FullSP &= "IF @ContFiltros = 8" & vbTab & "SET @Filtro8 = @Valor" & vbCrLf
                FullSP &= "IF @ContFiltros = 9" & vbTab & "SET @Filtro9 = @Valor" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "FETCH #FILTROS_CURSOR" & vbCrLf
                FullSP &= "INTO @Valor" & vbCrLf
                FullSP &= "End" & vbCrLf
                FullSP &= "CLOSE #FILTROS_CURSOR" & vbCrLf
                FullSP &= "DEALLOCATE #FILTROS_CURSOR" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= sqlSumatoria1
                FullSP &= "End" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "    SET @contador = @contador + 1" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "FETCH #CONF_TABLERO_CURSOR" & vbCrLf
                FullSP &= "INTO @encabezado, @cniveld, @departamento, @oper1, @c100, @d100, @nvar" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "End" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "CLOSE #CONF_TABLERO_CURSOR" & vbCrLf
                FullSP &= "DEALLOCATE #CONF_TABLERO_CURSOR" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "SELECT * FROM #SUMATORIAS" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "DROP TABLE #FILTROS" & vbCrLf
                FullSP &= "DROP TABLE #SUMATORIAS" & vbCrLf
                FullSP &= "" & vbCrLf
                FullSP &= "End" & vbCrLf

                ' The count returned by ExecuteNonQuery is not inspected; reaching the next line
                ' counts as success.
                intValor = DataAccess.SqlHelper.ExecuteNonQuery(FullSP, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                Return 0

            Else
                MessageBox.Show("No pude obtener la tabla de niveles y datos.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función GeneraStoredProcedure(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Reached only when inputs were missing or an exception was caught.
        Return -1

    End Function

    Public Shared Function SPBASENAME() As String

        SPBASENAME = SPBaseName_

    End Function

    ''' <summary>
    ''' Trims the name and wraps it in brackets, doubling any ']' so it cannot end the quoted name
    ''' early: a]b becomes [a]]b].
    ''' </summary>
    Private Shared Function QuoteIdentifier(ByVal Name As String) As String

        Return "[" & Name.Trim.Replace("]", "]]") & "]"

    End Function

    ''' <summary>
    ''' Exports a dashboard and, through its annexes, the dashboards it links to, starting with no
    ''' boards marked as exported.
    ''' </summary>
    Public Shared Function generateExcelFile(ByVal idTablero As Integer) As Boolean

        Dim noGeneratedBoards() As Integer = {}

        Return generateExcelFile(idTablero, noGeneratedBoards)

    End Function

    ''' <summary>
    ''' Builds the dashboard, renames DISPLAYMEMBER to NIVEL, drops the other key columns and saves
    ''' it in the user's DASHBOARDS\XLS folder as id_name. generatedBoards is ByRef and grows by one
    ''' id per successful save, so a board reached twice through annexes, including a cycle back to
    ''' the first, is exported once. Returns True when this board's file was saved, whatever happens
    ''' to its annexes, and False otherwise, including after an exception.
    ''' </summary>
    Private Shared Function generateExcelFile(ByVal idTablero As Integer, ByRef generatedBoards() As Integer) As Boolean

        Dim board As CLS_TABLEROCONTROL
        Dim dataSource, resultDataSource, boardData As DataTable
        Dim staticInfo As DataRow

        Dim dirplantillas As String
        Dim boardAdded As Boolean = False

        Try
            board = New CLS_TABLEROCONTROL(idTablero, True)
            dataSource = board.getDashBoardPresentation()

            If dataSource IsNot Nothing Then

                If dataSource.Columns.Contains("DISPLAYMEMBER") Then
                    dataSource.Columns("DISPLAYMEMBER").ColumnName = "NIVEL"
                End If

                If dataSource.Columns.Contains("VALUEMEMBER") Then
                    dataSource.Columns.Remove(dataSource.Columns("VALUEMEMBER"))
                End If

                If dataSource.Columns.Contains("DEPTOMEMBER") Then
                    dataSource.Columns.Remove(dataSource.Columns("DEPTOMEMBER"))
                End If

                If dataSource.Columns.Contains("ANEXO") Then
                    dataSource.Columns.Remove(dataSource.Columns("ANEXO"))
                End If

                If dataSource.Columns.Contains("ANEXO_ICON") Then
                    dataSource.Columns.Remove(dataSource.Columns("ANEXO_ICON"))
                End If

                dirplantillas = Funciones.mod_path_(Application.StartupPath + "\USERS\" + LORVAVEX.EVRERA.GLOBAL.gUsuario.Login + "\DASHBOARDS\XLS\")

                If Not IO.Directory.Exists(dirplantillas) Then
                    IO.Directory.CreateDirectory(dirplantillas)
                End If

                Dim result As Integer = PROCNASA.BusinessLayer.CLS_Excel.Save2ExcelFile(dataSource, dirplantillas & CStr(board.Id) & "_" & board.NOMBRE)

                ' Save2ExcelFile reports failure with a negative number; zero and above count as
                ' saved.
                If Not result < 0 Then

                    ' ReDim Preserve with the current length as the upper bound adds one slot: a
                    ' two-element array becomes three, and the new id goes into the last slot.
                    ReDim Preserve generatedBoards(generatedBoards.Length)

                    generatedBoards(generatedBoards.Length - 1) = idTablero

                    ' When the session has prompts, a second file is written with three info rows
                    ' on top, named after the first four characters of the prompts, the id and the
                    ' name.
                    If Not board.WorkSpace.SessionWorkSpaceInfo.ActualPrompts Is Nothing AndAlso board.WorkSpace.SessionWorkSpaceInfo.ActualPrompts.Trim <> "" Then

                        resultDataSource = dataSource.Clone()

                        ' INFO 1
                        staticInfo = resultDataSource.NewRow

                        ' Index 0 is the first column, NIVEL after the rename, so the info text
                        ' lands in the label column.
                        staticInfo(0) = "   INFO1: " & board.WorkSpace.SessionWorkSpaceInfo.AditionalInfo1

                        resultDataSource.Rows.Add(staticInfo)

                        ' INFO 2
                        staticInfo = resultDataSource.NewRow

                        staticInfo(0) = "   INFO2: " & board.WorkSpace.SessionWorkSpaceInfo.AditionalInfo2

                        resultDataSource.Rows.Add(staticInfo)

                        ' INFO 3

                        staticInfo = resultDataSource.NewRow

                        staticInfo(0) = "   INFO3: " & board.WorkSpace.SessionWorkSpaceInfo.AditionalInfo3

                        resultDataSource.Rows.Add(staticInfo)

                        For Each innrow As DataRow In dataSource.Rows

                            resultDataSource.ImportRow(innrow)

                        Next

                        PROCNASA.BusinessLayer.CLS_Excel.Save2ExcelFile(resultDataSource, dirplantillas & Mid(board.WorkSpace.SessionWorkSpaceInfo.ActualPrompts, 1, 4).Trim & "_" & CStr(board.Id) & "_" & board.NOMBRE)

                    End If

                    ' Annexes are configuration rows whose trimmed ANEXO equals the trimmed name
                    ' of an active R dashboard; the WHERE on dashboard columns drops unmatched
                    ' rows, so only linked dashboards come back.
                    Dim query = "select board.id as id, board.nombre20 as nombre from " + QuoteIdentifier(board.ARCHIVOCONFIGURACION) + " conf left outer join dbefconf20 board on rtrim(conf.anexo) = rtrim(board.nombre20) where conf.anexo is not null and board.estatus = 'A' and board.forrep20 = 'R'"

                    boardData = DataAccess.SqlHelper.ExecuteDatatable(query, [GLOBAL].CONFIG.CONN_STRING_BOOK)

                    If boardData IsNot Nothing AndAlso boardData.Rows.Count > 0 Then
                        'Procesamiento de cada anexo.
                        For Each currentBoard As DataRow In boardData.Rows

                            boardAdded = False
                            ' Linear check against the ids already exported in this run.
                            For j As Integer = 0 To generatedBoards.Length - 1
                                If generatedBoards(j) = currentBoard("id") Then
                                    boardAdded = True
                                End If
                            Next

                            If Not boardAdded Then
                                generateExcelFile(CInt(currentBoard("id")), generatedBoards)
                            End If

                        Next

                    End If

                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_TABLEROCONTROL.generateExcelFile(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Returns True when no active R dashboard already has the trimmed name, meaning the name is
    ''' free; False when it is taken, and also after an error.
    ''' </summary>
    Public Shared Function validateDashBoardName(ByVal DashBoardName As String) As Boolean

        Dim sqlQuery As String
        Dim Result As Integer

        Try
            sqlQuery = "if exists(select nombre20 from dbefconf20 where nombre20 = @nombre and estatus = 'A' and forrep20 = 'R') " &
                       "select 1 as result; else select 0 as result;"

            Using SqlConx As New SqlClient.SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
                Using SqlCom As New SqlClient.SqlCommand(sqlQuery, SqlConx)
                    SqlCom.Parameters.AddWithValue("@nombre", DashBoardName.Trim)
                    SqlConx.Open()
                    ' ExecuteScalar returns the 1 or 0 chosen by the IF; the Integer then serves
                    ' as the condition below, where non-zero means the name exists.
                    Result = SqlCom.ExecuteScalar()
                End Using
            End Using

            If Result Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_TABLEROCONTROL.validateDashBoardName(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Returns False only when all three exist: an active R dashboard using the name as its file, a
    ''' table with that name, and a procedure named with the prefix plus the name; otherwise True.
    ''' The table and procedure checks use the untrimmed name, while the dashboard check uses the
    ''' trimmed one; an error also yields False.
    ''' </summary>
    Public Shared Function validateDashBoardConfigFileName(ByVal DashBoardConfigFileName As String) As Boolean

        Dim sqlQuery As String
        Dim Result As Integer

        Try
            sqlQuery = "if exists(select nomrep20 from dbefconf20 where nomrep20 = @archivo and estatus = 'A' and forrep20 = 'R') " &
                        " and exists(select table_name from information_schema.tables where table_name = @archivoCompleto) " &
                        " and OBJECT_ID('dbo.usp_CLS_TABLEROCONTROL_' + @archivoCompleto) IS NOT NULL " &
                        " select 1 as result; else select 0 as result;"

            Using SqlConx As New SqlClient.SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
                Using SqlCom As New SqlClient.SqlCommand(sqlQuery, SqlConx)
                    SqlCom.Parameters.AddWithValue("@archivo", DashBoardConfigFileName.Trim)
                    SqlCom.Parameters.AddWithValue("@archivoCompleto", DashBoardConfigFileName)
                    SqlConx.Open()
                    Result = SqlCom.ExecuteScalar()
                End Using
            End Using

            If Result Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_TABLEROCONTROL.validateDashBoardConfigFileName(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Active dashboards of any FORREP20 type whose configuration file is the trimmed name; an
    ''' empty table when none match, Nothing after an error.
    ''' </summary>
    Public Shared Function FindbyConfigFile(ByVal ConfigFile As String) As DataTable

        Dim dtTablero As DataTable = Nothing

        Try
            Dim sqlCmd = "select * from dbefconf20 where nomrep20 = @archivo and estatus = 'A'"

            Dim dtTemp As New DataTable
            Using SqlConx As New SqlClient.SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
                Using SqlCom As New SqlClient.SqlCommand(sqlCmd, SqlConx)
                    SqlCom.Parameters.AddWithValue("@archivo", ConfigFile.Trim)
                    Using SqlDa As New SqlClient.SqlDataAdapter(SqlCom)
                        SqlDa.Fill(dtTemp)
                    End Using
                End Using
            End Using
            dtTablero = dtTemp

        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_TABLEROCONTROL.FindbyConfigFile(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return dtTablero

    End Function

End Class
End Namespace
