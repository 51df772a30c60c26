' Loads one dashboard configuration row from dbefconf20 into an object, reads that dashboard's
' per-row settings from the table named by NomRep20, and produces the dashboard's summed figures.
' LoadSummatoriesFromStoredProcedure is the main path. It looks up the workspace table number in
' dbmaestra using Cvebloq20. When the user's copy of that table exists, it has
' CreateBaseStoredProcedure write or alter a stored procedure for this dashboard and user, then
' runs it; otherwise it runs the procedure named in Procedure20. The List overload of
' CreateBaseStoredProcedure only reshapes its input into a DataTable for the DataTable overload,
' which writes the T-SQL. FindBy builds a query from whichever properties differ from a freshly
' constructed instance and loads each match by id.
Imports System.Text
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL

Namespace eBook.DataLayer
    ''' <summary>
    ''' An instance is either blank, from the parameterless constructor, or filled from a single
    ''' dbefconf20 row by the Id constructor. The instance methods read Id, Cvebloq20, NomRep20 and
    ''' Procedure20, so they only make sense on a loaded instance, while FindBy uses a blank
    ''' instance as its template for "no value".
    ''' </summary>
    Public Class CLS_EFCONF20

        'CONSTANTES
        ''' <summary>
        ''' Prefijo para especificar que el Stored Procedure pertenece a la lógica del Tablero
        ''' </summary>
        ''' <remarks></remarks>
        Public Const BaseStoredProcedurePrefix As String = "usp_DASHBOARD_"

        'PROPIEDADES DE LA CLASE
        Private m_Id As Integer
        Private m_Depto20 As Integer
        Private m_Nombre20 As String = ""
        ''' <summary>
        ''' Unlike most string fields here, this one and m_crystalReports start as Nothing rather
        ''' than "", so they stay Nothing on a blank instance until LoadObject fills them; FindBy
        ''' never compares these two, so its Trim calls never run on them.
        ''' </summary>
        Private m_prompt20 As String
        Private m_Nomrep20 As String = ""
        Private m_Numemp20 As Integer
        Private m_Cvetin20 As Integer
        Private m_Menu20 As Integer
        Private m_Estatus As String = ""
        Private m_Forrep20 As String = ""
        Private m_cvebloq20 As Integer
        Private m_Rutaxls20 As String = ""
        Private m_Xlsformateado20 As String = ""
        Private m_crystalReports As String
        ''' <summary>
        ''' These two are filled from the maximoDetalleCaroneERP and idReportCaroneERP columns only
        ''' when those columns are not null; otherwise False and 0 remain.
        ''' </summary>
        Private _maximoDetalleCaroneERP As Boolean = False
        Private _idReportCaroneERP As Integer = 0
        Private m_Attachformateado20 As Boolean
        Private m_Procedure20 As String = ""
        Private m_Bloqdet20 As Integer
        Private m_Vistadet20 As Integer
        Private m_Colnumdoc20 As String = ""
        Private m_AllowZeros As Boolean

        ''' <summary>
        ''' Besides being the dbefconf20 key, Id becomes part of the generated procedure name, so
        ''' dashboard 7 for a user with initials AB gets usp_DASHBOARD_7_AB.
        ''' </summary>
        Public Property Id() As Integer
            Get
                Return Me.m_Id
            End Get
            Set(ByVal value As Integer)
                Me.m_Id = value
            End Set
        End Property

        Public Property Depto20() As Integer
            Get
                Return Me.m_Depto20
            End Get
            Set(ByVal value As Integer)
                Me.m_Depto20 = value
            End Set
        End Property

        Public Property Nombre20() As String
            Get
                Return Me.m_Nombre20
            End Get
            Set(ByVal value As String)
                Me.m_Nombre20 = value
            End Set
        End Property

        ''' <summary>
        ''' Filled from the column named prompt, not prompt20.
        ''' </summary>
        Public Property Prompt20() As String
            Get
                Return Me.m_prompt20
            End Get
            Set(ByVal value As String)
                Me.m_prompt20 = value
            End Set
        End Property

        ''' <summary>
        ''' Used as a raw table name in two places: GetOperationConfig selects from it, and
        ''' LoadSummatoriesFromStoredProcedure passes it as ConfigTable for the generated cursor. It
        ''' must therefore name an existing table with renglon, c100, cniveld, d100, departamento
        ''' and the other columns those readers use.
        ''' </summary>
        Public Property NomRep20() As String
            Get
                Return Me.m_Nomrep20
            End Get
            Set(ByVal value As String)
                Me.m_Nomrep20 = value
            End Set
        End Property

        Public Property NumEmp20() As Integer
            Get
                Return Me.m_Numemp20
            End Get
            Set(ByVal value As Integer)
                Me.m_Numemp20 = value
            End Set
        End Property

        Public Property CveTin20() As Integer
            Get
                Return Me.m_Cvetin20
            End Get
            Set(ByVal value As Integer)
                Me.m_Cvetin20 = value
            End Set
        End Property

        Public Property Menu20() As Integer
            Get
                Return Me.m_Menu20
            End Get
            Set(ByVal value As Integer)
                Me.m_Menu20 = value
            End Set
        End Property

        ''' <summary>
        ''' FindBy adds Estatus = 'A' whenever it has any other condition, so a filtered search
        ''' returns only rows marked 'A'.
        ''' </summary>
        Public Property Estatus() As String
            Get
                Return Me.m_Estatus
            End Get
            Set(ByVal value As String)
                Me.m_Estatus = value
            End Set
        End Property

        Public Property ForRep20() As String
            Get
                Return Me.m_Forrep20
            End Get
            Set(ByVal value As String)
                Me.m_Forrep20 = value
            End Set
        End Property

        ''' <summary>
        ''' LoadSummatoriesFromStoredProcedure matches this value against dbmaestra.cve_bloq to find
        ''' the workspace table number.
        ''' </summary>
        Public Property Cvebloq20() As Integer
            Get
                Return Me.m_cvebloq20
            End Get
            Set(ByVal value As Integer)
                Me.m_cvebloq20 = value
            End Set
        End Property

        Public Property RutaXls20() As String
            Get
                Return Me.m_Rutaxls20
            End Get
            Set(ByVal value As String)
                Me.m_Rutaxls20 = value
            End Set
        End Property

        Public Property XlsFormateado20() As String
            Get
                Return Me.m_Xlsformateado20
            End Get
            Set(ByVal value As String)
                Me.m_Xlsformateado20 = value
            End Set
        End Property

        Public Property crystalReports() As String
            Get
                Return m_crystalReports
            End Get
            Set(value As String)
                m_crystalReports = value
            End Set
        End Property

        Public Property maximoDetalleCaroneERP() As Boolean
            Get
                Return _maximoDetalleCaroneERP
            End Get
            Set(value As Boolean)
                _maximoDetalleCaroneERP = value
            End Set
        End Property

        Public Property idReportCaroneERP() As Integer
            Get
                Return _idReportCaroneERP
            End Get
            Set(value As Integer)
                _idReportCaroneERP = value
            End Set
        End Property

        Public Property AttachFormateado20() As Boolean
            Get
                Return Me.m_Attachformateado20
            End Get
            Set(ByVal value As Boolean)
                Me.m_Attachformateado20 = value
            End Set
        End Property

        ''' <summary>
        ''' Name of the stored procedure that LoadSummatoriesFromStoredProcedure runs when the
        ''' user's workspace table does not exist.
        ''' </summary>
        Public Property Procedure20() As String
            Get
                Return Me.m_Procedure20
            End Get
            Set(ByVal value As String)
                Me.m_Procedure20 = value
            End Set
        End Property

        Public Property BloqDet20() As Integer
            Get
                Return Me.m_Bloqdet20
            End Get
            Set(ByVal value As Integer)
                Me.m_Bloqdet20 = value
            End Set
        End Property

        Public Property VistaDet20() As Integer
            Get
                Return Me.m_Vistadet20
            End Get
            Set(ByVal value As Integer)
                Me.m_Vistadet20 = value
            End Set
        End Property

        Public Property ColNumDoc20() As String
            Get
                Return Me.m_Colnumdoc20
            End Get
            Set(ByVal value As String)
                Me.m_Colnumdoc20 = value
            End Set
        End Property

        Public Property AllowZeros() As Boolean
            Get
                Return Me.m_AllowZeros
            End Get
            Set(ByVal value As Boolean)
                Me.m_AllowZeros = value
            End Set
        End Property
        ''' <summary>
        ''' Leaves every field at its initializer or type default. FindBy compares against such an
        ''' instance to decide which properties the caller has set, so changing a field initializer
        ''' changes what FindBy treats as unset.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Carga un objeto a partir de su llave primaria
        ''' </summary>
        ''' <param name="Id">Llave primaria</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal Id As Integer)
            ' Loads eagerly. If no row has this id, LoadObject throws, so construction fails
            ' instead of returning a blank object.
            Me.LoadObject(Id)
        End Sub
        ''' <summary>
        ''' Carga un objeto a partir de su llave primaria
        ''' </summary>
        ''' <param name="Id">Llave primaria</param>
        ''' <remarks></remarks>
        Private Sub LoadObject(ByVal Id As Integer)
            Try

                Dim sql As String = String.Empty

                ' The integer is concatenated directly, so id 12 gives "select * from dbefconf20
                ' where id = 12".
                sql = "select * from dbefconf20 where id = " & Id
                Dim dt As DataTable = SQLDisconectedSchema.ExecuteDatatable(sql, CONFIG.SystemConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    ' Only the first row is read. String columns go through ToString, which turns
                    ' a database null into an empty string, so these strings do not end up
                    ' Nothing. Numeric and Boolean columns are assigned only when not null,
                    ' leaving 0 or False otherwise. Every column named below must exist in the
                    ' result, or Item throws and the load fails.
                    Dim dRowItemSearch As DataRow = dt.Rows(0)
                    'Id
                    If Not IsDBNull(dRowItemSearch.Item("id")) Then Me.m_Id = CInt(dRowItemSearch.Item("id"))
                    'Depto20
                    If Not IsDBNull(dRowItemSearch.Item("depto20")) Then Me.m_Depto20 = CInt(dRowItemSearch.Item("depto20"))
                    'Nombre20
                    Me.m_Nombre20 = dRowItemSearch.Item("nombre20").ToString.Trim
                    'Nomrep20
                    Me.m_Nomrep20 = dRowItemSearch.Item("nomrep20").ToString.Trim
                    'Numemp20
                    If Not IsDBNull(dRowItemSearch.Item("numemp20")) Then Me.m_Numemp20 = CInt(dRowItemSearch.Item("numemp20"))
                    'Cvetin20
                    If Not IsDBNull(dRowItemSearch.Item("cvetin20")) Then Me.m_Cvetin20 = CInt(dRowItemSearch.Item("cvetin20"))
                    'Menu20
                    If Not IsDBNull(dRowItemSearch.Item("menu20")) Then Me.m_Menu20 = CInt(dRowItemSearch.Item("menu20"))
                    'Estatus
                    Me.Estatus = dRowItemSearch.Item("estatus").ToString.Trim
                    'Forrep20
                    Me.ForRep20 = dRowItemSearch.Item("forrep20").ToString.Trim
                    'Cvebloq20
                    If Not IsDBNull(dRowItemSearch.Item("cvebloq20")) Then Me.m_cvebloq20 = CInt(dRowItemSearch.Item("cvebloq20"))
                    'RutaXls20
                    Me.RutaXls20 = dRowItemSearch.Item("rutaxls20").ToString.Trim
                    'Xlsformateado20
                    Me.XlsFormateado20 = dRowItemSearch.Item("xlsformateado20").ToString.Trim
                    'Attachformateado20
                    If Not IsDBNull(dRowItemSearch.Item("attachformateado20")) Then Me.m_Attachformateado20 = CBool(dRowItemSearch.Item("attachformateado20"))
                    'Procedure20
                    Me.Procedure20 = dRowItemSearch.Item("procedure20").ToString.Trim
                    'Bloqdet20
                    If Not IsDBNull(dRowItemSearch.Item("bloqdet20")) Then Me.m_Bloqdet20 = CInt(dRowItemSearch.Item("bloqdet20"))
                    'Vistadet20
                    If Not IsDBNull(dRowItemSearch.Item("vistadet20")) Then Me.m_Vistadet20 = CInt(dRowItemSearch.Item("vistadet20"))
                    'Colnumdoc20
                    Me.m_Colnumdoc20 = dRowItemSearch.Item("colnumdoc20").ToString.Trim
                    'AllowZeros
                    If Not IsDBNull(dRowItemSearch.Item("allowzeros")) Then Me.m_AllowZeros = CBool(dRowItemSearch.Item("allowzeros"))
                    ' Prompt20
                    Me.m_prompt20 = dRowItemSearch.Item("prompt").ToString.Trim
                    'crystalReports
                    Me.crystalReports = dRowItemSearch.Item("CRYSTALREPORT").ToString.Trim
                    'idReportCaroneERP
                    If Not IsDBNull(dRowItemSearch.Item("idReportCaroneERP")) Then Me.idReportCaroneERP = CInt(dRowItemSearch.Item("idReportCaroneERP"))
                    'maximoDetalleCaroneERP
                    If Not IsDBNull(dRowItemSearch.Item("maximoDetalleCaroneERP")) Then Me.maximoDetalleCaroneERP = CBool(dRowItemSearch.Item("maximoDetalleCaroneERP"))
                Else
                    ' Because this is inside the Try, the message passes through the Catch below
                    ' and reaches the caller as "CLS_EFCONF20.LoadObject: No pude encontrar el
                    ' tablero especificado."
                    Throw New Exception("No pude encontrar el tablero especificado.")
                End If
            Catch ex As Exception
                ' Any failure, whether a missing row, a missing column or a conversion error, is
                ' rethrown as a new plain Exception carrying only the prefixed message; the
                ' original exception is not attached as an inner exception.
                Dim sMessage As String = "CLS_EFCONF20.LoadObject: " & ex.Message
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Sub
        ''' <summary>
        ''' Obtiene las configs del renglón del tablero
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetOperationConfig() As List(Of CLS_DashBoardOperationConfig)
            Try

                ' With no table name the query is skipped and the function returns Nothing. It
                ' also returns Nothing when the table has no rows, so callers must check for
                ' Nothing rather than for an empty list.
                If Not String.IsNullOrEmpty(Me.NomRep20) Then
                    ' Rows come back ordered by renglon, and the list keeps that order, which is
                    ' the same order the generated procedure's cursor uses on this table.
                    Dim sSQL As String = "select * from " & Me.NomRep20 & " order by renglon;"
                    Dim dtItems As DataTable = SQLDisconectedSchema.ExecuteDatatable(sSQL, CONFIG.SystemConnectionString)
                    If Not dtItems Is Nothing AndAlso dtItems.Rows.Count > 0 Then
                        Dim col_Config_Renglon As New List(Of CLS_DashBoardOperationConfig)
                        For Each dRowItemSearch As DataRow In dtItems.Rows
                            Dim itemConfig As New CLS_DashBoardOperationConfig()
                            With itemConfig
                                ' Text columns use ToString, so nulls become "". id, nvar, oper1
                                ' to oper3 and renglon are set only when not null, keeping the
                                ' item's own defaults otherwise.
                                .Anexo = dRowItemSearch.Item("anexo").ToString.Trim
                                .C100 = dRowItemSearch.Item("c100").ToString.Trim
                                .CNivelD = dRowItemSearch.Item("cniveld").ToString.Trim
                                .D100 = dRowItemSearch.Item("d100").ToString.Trim
                                .Departamento = dRowItemSearch.Item("departamento").ToString.Trim
                                .Encabezado = dRowItemSearch.Item("encabezado").ToString.Trim
                                If Not IsDBNull(dRowItemSearch.Item("id")) Then .Id = CInt(dRowItemSearch.Item("id"))
                                If Not IsDBNull(dRowItemSearch.Item("nvar")) Then .nVar = CInt(dRowItemSearch.Item("nvar"))
                                If Not IsDBNull(dRowItemSearch.Item("oper1")) Then .Oper1 = CStr(dRowItemSearch.Item("oper1"))
                                If Not IsDBNull(dRowItemSearch.Item("oper2")) Then .Oper2 = CStr(dRowItemSearch.Item("oper2"))
                                If Not IsDBNull(dRowItemSearch.Item("oper3")) Then .Oper3 = CStr(dRowItemSearch.Item("oper3"))
                                ' print_row is converted with CBool and no null check, so every
                                ' row needs a value there; a null raises an error that the Catch
                                ' reports with the table name.
                                .Print_Row = CBool(dRowItemSearch.Item("print_row"))
                                If Not IsDBNull(dRowItemSearch.Item("renglon")) Then .Renglon = CInt(dRowItemSearch.Item("renglon"))

                                ' Verificamos si ya existen estas columnas, para no marcarlas como comentario
                                If dtItems.Columns.Contains("CampoCrystal1") Then
                                    If Not IsDBNull(dRowItemSearch.Item("CampoCrystal1")) Then .CampoCrystal1 = dRowItemSearch.Item("CampoCrystal1").ToString.Trim
                                End If
                                If dtItems.Columns.Contains("CampoCrystal2") Then
                                    If Not IsDBNull(dRowItemSearch.Item("CampoCrystal2")) Then .CampoCrystal2 = dRowItemSearch.Item("CampoCrystal2").ToString.Trim
                                End If
                                If dtItems.Columns.Contains("CampoCrystal3") Then
                                    If Not IsDBNull(dRowItemSearch.Item("CampoCrystal3")) Then .CampoCrystal3 = dRowItemSearch.Item("CampoCrystal3").ToString.Trim
                                End If

                                If dtItems.Columns.Contains("CUENTACONTABLE") Then
                                    If Not IsDBNull(dRowItemSearch.Item("CUENTACONTABLE")) Then .CuentaContable = dRowItemSearch.Item("CUENTACONTABLE").ToString.Trim
                                End If
                                col_Config_Renglon.Add(itemConfig)
                            End With
                        Next
                        Return col_Config_Renglon
                    End If
                End If
            Catch ex As Exception
                ' The message carries the NomRep20 table name so the failing configuration table
                ' can be identified; it is rethrown as a new Exception with only this text.
                Dim sMessage As String = "CLS_Category.GetOperationConfig: " & ex.Message & " Tabla: " & Me.NomRep20
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

        ''' <summary>
        ''' Obtiene las sumatorias para un tablero
        ''' </summary>
        ''' <param name="Levels">Las columnas de niveles y datos</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function LoadSummatoriesFromStoredProcedure(ByVal Levels As List(Of CLS_CONF_NIVEL)) As DataTable
            ' Sets the default result. Every path below either returns a DataTable from a stored
            ' procedure or throws.
            LoadSummatoriesFromStoredProcedure = Nothing
            Dim str As New StringBuilder
            Try

                Dim numeroTabla As String

                ' Obtenemos el número de tabla del tablero
                str.AppendFormat("select tab_enc from dbmaestra where cve_bloq = {0};", Me.Cvebloq20)
                ' The dbmaestra row with cve_bloq = Cvebloq20 supplies tab_enc, the base name of
                ' the workspace table. It is trimmed because the per-user table name is built by
                ' appending "_" and the user's initials.
                numeroTabla = SQLDisconectedSchema.ExecuteScalar(str.ToString, CONFIG.SystemConnectionString).ToString.Trim
                If Not String.IsNullOrEmpty(numeroTabla) Then
                    ' The per-user workspace table is tab_enc + "_" + gUsuario.Iniciales, so
                    ' tab_enc T100 and initials AB give T100_AB. If that table exists, a procedure
                    ' built for this dashboard and user is generated and run; if not, the
                    ' procedure named in Procedure20 runs instead.
                    If SQLDisconectedSchema.TableExists(numeroTabla & "_" & gUsuario.Iniciales, CONFIG.SystemConnectionString) Then

                        Dim Creado As Integer
                        ' The procedure is regenerated on every call, created the first time and
                        ' altered afterwards, so changes in Levels or in the configuration table
                        ' show up on the next load. The name usp_DASHBOARD_<Id>_<initials> gives
                        ' each dashboard and user pair its own procedure.
                        Creado = CreateBaseStoredProcedure(Levels, numeroTabla & "_" & gUsuario.Iniciales, Me.NomRep20, BaseStoredProcedurePrefix & Me.Id & "_" & gUsuario.Iniciales)

                        ' Y obtenemos los datos por el SP
                        Return SQLDisconectedSchema.GetTableFromStoredProcedure(BaseStoredProcedurePrefix & Me.Id & "_" & gUsuario.Iniciales, CONFIG.SystemConnectionString)
                    Else
                        Return SQLDisconectedSchema.GetTableFromStoredProcedure(Me.Procedure20, CONFIG.SystemConnectionString)
                    End If
                Else
                    ' An empty tab_enc ends here; the Catch below adds the method prefix before
                    ' rethrowing.
                    Throw New Exception("No encontré la tabla del área de trabajo.")
                End If
            Catch ex As Exception
                Dim sMessage As String = "CLS_EFCONF20.LoadSummatoriesFromStoredProcedure: " & ex.Message
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function
        ''' <summary>
        ''' Crea/Modifica el Stored Procedure necesario para cargar los datos automáticos/llave
        ''' </summary>
        ''' <param name="dtNiveles">Tabla con los niveles de sumarización del tablero</param>
        ''' <param name="WSTable">Área de trabajo</param>
        ''' <param name="ConfigTable">Nombre de la tabla con la configuración del tablero a cargar</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreateBaseStoredProcedure(ByVal dtNiveles As DataTable, ByVal WSTable As String, ByVal ConfigTable As String, ByVal SPName As String) As Integer
            ' These builders collect the fragments of one CREATE or ALTER PROCEDURE script.
            ' sSumatorias holds the float column definitions of #SUMATORIAS, sCamposSumatorias its
            ' INSERT column list and sGroupBy the matching SUM expressions. sFiltrosDepto and
            ' sFiltrosCuentas hold the department conditions, sFiltros the growing chain of level
            ' conditions, and sFiltrosGrupo2 and sFiltrosCuentas2 the INSERT blocks for cniveld
            ' and c100 accounts.
            Dim sSumatorias As New StringBuilder
            Dim sCamposSumatorias As New StringBuilder
            Dim sGroupBy As New StringBuilder
            Dim sFiltrosDepto As New StringBuilder

            Dim sFiltrosCuentas As New StringBuilder
            Dim sFiltrosCuentas2 As New StringBuilder

            Dim sFiltros As New StringBuilder
            Dim sFiltrosGrupo2 As New StringBuilder

            Dim sInsertSelect As String
            Dim sInsertSelect2 As String

            Dim sSelectExistsTable As New StringBuilder
            Dim sCabecera As New StringBuilder

            Try
                ' Each MessageBox exit below, and the Catch, leave the function returning 0, the
                ' Integer default.
                If Not dtNiveles Is Nothing Then
                    Dim arrColumn As DataRow()
                    ' Generamos el pedazo de columnas de la tabla de Sumatorias
                    arrColumn = dtNiveles.Select("TIPO = 'DATO'", "ORDEN", DataViewRowState.CurrentRows)
                    If arrColumn.Length > 0 Then
                        For Each dRowItem As DataRow In arrColumn
                            ' The separator depends on whether the builder is still empty, so only
                            ' the first entry lacks the leading comma. IIf evaluates both branches
                            ' each time, which here costs only string work.
                            sSumatorias.Append(IIf(sSumatorias.ToString.Trim = String.Empty, "[" & dRowItem("COLUMNA").ToString.Trim & "] float", ", [" & dRowItem("COLUMNA").ToString.Trim & "] float"))
                            sCamposSumatorias.Append(IIf(sCamposSumatorias.ToString.Trim = String.Empty, "[" & dRowItem("COLUMNA").ToString.Trim & "]", ", [" & dRowItem("COLUMNA").ToString.Trim & "]"))
                            sGroupBy.Append(IIf(sGroupBy.ToString.Trim = String.Empty, "SUM([" & dRowItem("COLUMNA").ToString.Trim & "])", ", SUM([" & dRowItem("COLUMNA").ToString.Trim & "])"))
                        Next
                    Else
                        ' Without DATO rows #SUMATORIAS would have no value columns and the SUM
                        ' lists would be empty, so generation stops here.
                        MessageBox.Show("No recibí los datos a desplegar en el tablero")
                        Exit Function
                    End If

                    ' Obtenemos el departamento 
                    arrColumn = dtNiveles.Select("TIPO = 'DEPTO'", "ORDEN", DataViewRowState.CurrentRows)
                    ' Only the first DEPTO row by ORDEN is used. Its column gets two conditions:
                    ' one against @departamento for cniveld accounts and one against @d100 for
                    ' c100 accounts. With no DEPTO row both builders stay empty, and the loop
                    ' below takes the branch without a department.
                    If arrColumn.Length > 0 Then
                        sFiltrosDepto.Append(" AND [" & arrColumn(0).Item("COLUMNA").ToString.Trim & "] = @departamento")
                        sFiltrosCuentas.Append(" AND [" & arrColumn(0).Item("COLUMNA").ToString.Trim & "] = @d100")
                    End If

                    ' Obtenemos los niveles
                    arrColumn = dtNiveles.Select("TIPO = 'NIVEL'", "ORDEN", DataViewRowState.CurrentRows)
                    ' NIVEL rows, in ORDEN order, are the levels matched against the pieces of an
                    ' account. The generated procedure declares only @Filtro1 to @Filtro9, so at
                    ' most nine NIVEL rows can be used.
                    If arrColumn.Length > 0 Then

                        ' Both INSERT prefixes end in WHERE and are completed with the level
                        ' conditions. The first stores @c100 and @d100 as CUENTA99 and DEPTO99,
                        ' the second @cniveld and @departamento. WSTable is concatenated in as a
                        ' table name.
                        sInsertSelect = "          INSERT #SUMATORIAS (CUENTA99, DEPTO99, " & sCamposSumatorias.ToString & ") SELECT @c100, @d100, " & sGroupBy.ToString & " FROM " & WSTable & " WHERE "
                        sInsertSelect2 = "           INSERT #SUMATORIAS (CUENTA99, DEPTO99, " & sCamposSumatorias.ToString & ") SELECT @cniveld, @departamento, " & sGroupBy.ToString & " FROM " & WSTable & " WHERE "

                        ' sFiltros is cumulative, so the block for @ContFiltros = k filters on the
                        ' first k level columns. With levels L1 and L2 the loop emits a block for
                        ' 1 using "[L1] = @Filtro1" and a block for 2 using "[L1] = @Filtro1 AND
                        ' [L2] = @Filtro2". An account with more pieces than there are levels
                        ' matches no block and inserts nothing.
                        For i As Integer = 0 To arrColumn.Length - 1
                            ' Creamos los filtros para SELECT
                            sFiltros.Append(IIf(i = 0, "[" & arrColumn(i).Item("COLUMNA").ToString.Trim & "] = @Filtro" & i + 1, " AND [" & arrColumn(i).Item("COLUMNA").ToString.Trim & "] = @Filtro" & i + 1))
                            ' Creamos las instruccionnes SQL

                            If sFiltrosDepto.ToString.Trim <> String.Empty Then
                                ' Cuando hay un departamento que filtrar
                                ' Generamos la cadena de SELECT para las cuentas con porcentaje
                                sFiltrosCuentas2.AppendLine("  IF @ContFiltros = " & i + 1)
                                sFiltrosCuentas2.AppendLine("  BEGIN")
                                sFiltrosCuentas2.AppendLine("      IF @d100 = ''")
                                ' At run time an empty @d100 (the generated code turns nulls into
                                ' '') selects the INSERT without a department condition; otherwise
                                ' the department column must equal @d100. The cniveld block below
                                ' does the same with @departamento.
                                sFiltrosCuentas2.AppendLine(sInsertSelect & sFiltros.ToString)
                                sFiltrosCuentas2.AppendLine("      ELSE")
                                sFiltrosCuentas2.AppendLine(sInsertSelect & sFiltros.ToString & sFiltrosCuentas.ToString)
                                sFiltrosCuentas2.AppendLine("  END")
                                sFiltrosCuentas2.AppendLine("")
                                ' Generamos la cadena de SELECT para las cuentas principales
                                sFiltrosGrupo2.AppendLine("IF @ContFiltros = " & i + 1)
                                sFiltrosGrupo2.AppendLine("  BEGIN")
                                sFiltrosGrupo2.AppendLine("      IF @departamento = ''")
                                sFiltrosGrupo2.AppendLine(sInsertSelect2 & sFiltros.ToString)
                                sFiltrosGrupo2.AppendLine("      ELSE")
                                sFiltrosGrupo2.AppendLine(sInsertSelect2 & sFiltros.ToString & sFiltrosDepto.ToString)
                                sFiltrosGrupo2.AppendLine("  END")
                                sFiltrosGrupo2.AppendLine("")
                            Else
                                ' Cuando NO hay un departamento que filtrar
                                ' Aquí se hacía un SELECT @c100 como cuenta y el valor del departamento se leía
                                ' de la última cuenta que SÍ traía departamento, así esté hasta el primer nivel
                                ' Eso estaba mal y creaba información falsa.

                                ' Generamos la cadena de SELECT para las cuentas con porcentaje, sin departamento
                                sFiltrosCuentas2.AppendLine("IF @ContFiltros = " & i + 1)
                                ' With no DEPTO level there is a single INSERT per piece count.
                                ' DEPTO99 still receives @d100 or @departamento as stored in the
                                ' configuration row, but that value does not restrict the sum.
                                sFiltrosCuentas2.AppendLine(sInsertSelect & sFiltros.ToString)
                                sFiltrosCuentas2.AppendLine("")

                                ' Generamos la cadena de SELECT para las cuentas principales, sin departamento
                                sFiltrosGrupo2.AppendLine("IF @ContFiltros = " & i + 1)
                                sFiltrosGrupo2.AppendLine(sInsertSelect2 & sFiltros.ToString)
                                sFiltrosGrupo2.AppendLine("")

                            End If
                        Next

                    Else
                        ' Without NIVEL rows no INSERT block could be generated, so no procedure
                        ' is written.
                        MessageBox.Show("No recibí los niveles de sumarización.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    End If

                    ' Checamos la existencia del SP para saber si hay que modificarlo
                    ' o crearlo
                    sSelectExistsTable.AppendLine("IF OBJECT_ID('dbo." & SPName & "') IS NOT NULL ")
                    ' OBJECT_ID on dbo.<SPName> decides between ALTER and CREATE, since CREATE
                    ' PROCEDURE fails on an existing name and ALTER fails on a missing one.
                    sSelectExistsTable.AppendLine("select 1; else select 0;")
                    Dim Existe As Integer
                    Dim CREATE_ALTER As String
                    Dim AddParams As Boolean

                    Existe = CInt(SQLDisconectedSchema.ExecuteScalar(sSelectExistsTable.ToString, CONFIG.SystemConnectionString))
                    If Existe > 0 Then
                        CREATE_ALTER = "ALTER PROCEDURE [dbo].[" & SPName & "] " & vbNewLine
                        AddParams = True
                    Else
                        CREATE_ALTER = "CREATE PROCEDURE [dbo].[" & SPName & "] " & vbNewLine
                        AddParams = False
                    End If

                    ' Cabecera
                    sCabecera.AppendLine("-- Author:" & vbTab & vbTab & "Juan Pérez")
                    ' These header lines are T-SQL comments only; Now() stamps the moment of
                    ' generation and does not affect execution.
                    sCabecera.AppendLine("-- Create date: " & vbTab & vbTab & Now())
                    sCabecera.AppendLine("-- Description:" & vbTab & "***Proceso de Generación del Tablero de Control *** MODIFICADO 2017***")
                    sCabecera.AppendLine("-- Clase/Modulo: CLS_TABLEROCONTROL")
                    sCabecera.AppendLine("-- =============================================")

                    ' Iniciamos la construcción del SP
                    sCabecera.AppendLine(CREATE_ALTER)
                    ' CREATE_ALTER already ends in a newline. The procedure takes no parameters:
                    ' everything it needs comes from the configuration table and WSTable, both
                    ' fixed into the text at generation time.
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("AS")
                    sCabecera.AppendLine("BEGIN")
                    sCabecera.AppendLine("-- SET NOCOUNT ON added to prevent extra result sets from")
                    sCabecera.AppendLine("-- interfering with SELECT statements.")
                    sCabecera.AppendLine("SET NOCOUNT ON;")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("/*****************************************************************************************")
                    sCabecera.AppendLine("Variables")
                    sCabecera.AppendLine("******************************************************************************************/")
                    sCabecera.AppendLine("DECLARE @encabezado nvarchar(300)")
                    sCabecera.AppendLine("DECLARE @cniveld nvarchar(300)")
                    sCabecera.AppendLine("DECLARE @departamento nvarchar(100)")
                    sCabecera.AppendLine("DECLARE @oper1 nvarchar(10)")
                    sCabecera.AppendLine("DECLARE @c100 nvarchar(300)")
                    sCabecera.AppendLine("DECLARE @d100 nvarchar(100)")
                    sCabecera.AppendLine("DECLARE @nvar int")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("DECLARE @contador int")
                    sCabecera.AppendLine("DECLARE @Valor nvarchar(100)")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("-- FILTROS PARA HACER SUMATORIAS")
                    ' Nine filter variables fix the maximum depth. Pieces beyond the ninth set no
                    ' variable but still raise @ContFiltros, so no INSERT block matches them.
                    sCabecera.AppendLine("DECLARE @Filtro1 nvarchar(100)")
                    sCabecera.AppendLine("DECLARE @Filtro2 nvarchar(100)")
                    sCabecera.AppendLine("DECLARE @Filtro3 nvarchar(100)")
                    sCabecera.AppendLine("DECLARE @Filtro4 nvarchar(100)")
                    sCabecera.AppendLine("DECLARE @Filtro5 nvarchar(100)")
                    sCabecera.AppendLine("DECLARE @Filtro6 nvarchar(100)")
                    sCabecera.AppendLine("DECLARE @Filtro7 nvarchar(100)")
                    sCabecera.AppendLine("DECLARE @Filtro8 nvarchar(100)")
                    sCabecera.AppendLine("DECLARE @Filtro9 nvarchar(100)")
                    sCabecera.AppendLine("DECLARE @ContFiltros int")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("select @contador = isnull(@contador,0)")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("")
                    ' #FILTROS holds the pieces of the account being processed. It is truncated
                    ' before each split and reused for both the cniveld and the c100 pass.
                    sCabecera.AppendLine("CREATE TABLE #FILTROS")
                    sCabecera.AppendLine("(")
                    sCabecera.AppendLine("[VALOR] nvarchar(300)")
                    sCabecera.AppendLine(")")
                    sCabecera.AppendLine("")
                    ' #SUMATORIAS is the result set: one row per summed account, with an identity
                    ' id recording insertion order, the account and department text, then one
                    ' float column per DATO level.
                    sCabecera.AppendLine("CREATE TABLE #SUMATORIAS")
                    sCabecera.AppendLine("(")
                    sCabecera.AppendLine("[id] int IDENTITY (1, 1) NOT NULL, --xyz2017")
                    sCabecera.AppendLine("[CUENTA99] nvarchar(300), --xyz2017 de 1,000 a 300")
                    sCabecera.AppendLine("[DEPTO99] nvarchar(100),")
                    ' Insertamos las columnas de las operaciones aquí
                    sCabecera.AppendLine(sSumatorias.ToString)
                    sCabecera.AppendLine(")")
                    sCabecera.AppendLine("--indice baja 5 segundos")
                    ' The clustered index on (CUENTA99, DEPTO99) serves the NOT EXISTS lookups
                    ' made for every configuration row.
                    sCabecera.AppendLine("CREATE CLUSTERED INDEX ix_tempCIndexAft ON #SUMATORIAS ([CUENTA99],[DEPTO99]);")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("")
                    ' The outer cursor walks the ConfigTable rows in renglon order with the text
                    ' columns trimmed; LoadSummatoriesFromStoredProcedure passes NomRep20 as that
                    ' table.
                    sCabecera.AppendLine("DECLARE #CONF_TABLERO_CURSOR CURSOR LOCAL")
                    sCabecera.AppendLine("FOR ")
                    sCabecera.AppendLine("SELECT RTRIM(ENCABEZADO), RTRIM(CNIVELD), RTRIM(DEPARTAMENTO), RTRIM(OPER1), RTRIM(C100), RTRIM(D100), NVAR FROM " & ConfigTable & " ORDER BY RENGLON")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("OPEN #CONF_TABLERO_CURSOR")
                    sCabecera.AppendLine("FETCH #CONF_TABLERO_CURSOR")
                    sCabecera.AppendLine("INTO @encabezado, @cniveld, @departamento, @oper1, @c100, @d100, @nvar")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("WHILE @@FETCH_STATUS = 0")
                    sCabecera.AppendLine("BEGIN")
                    ' The filter variables are reset for every configuration row so pieces from
                    ' the previous account cannot leak into the next account's conditions.
                    sCabecera.AppendLine("SET @ContFiltros = 0")
                    sCabecera.AppendLine("SET @Filtro1 = ''")
                    sCabecera.AppendLine("SET @Filtro2 = ''")
                    sCabecera.AppendLine("SET @Filtro3 = ''")
                    sCabecera.AppendLine("SET @Filtro4 = ''")
                    sCabecera.AppendLine("SET @Filtro5 = ''")
                    sCabecera.AppendLine("SET @Filtro6 = ''")
                    sCabecera.AppendLine("SET @Filtro7 = ''")
                    sCabecera.AppendLine("SET @Filtro8 = ''")
                    sCabecera.AppendLine("SET @Filtro9 = ''")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("-- No olvidarse de los departamentos!!!")
                    ' Null departments become '' so the "= ''" tests in the INSERT blocks and the
                    ' DEPTO99 comparison below can succeed; a null would fail both comparisons.
                    sCabecera.AppendLine("select @departamento = isnull(@departamento,'')")
                    sCabecera.AppendLine("select @d100 = isnull(@d100,'')")
                    sCabecera.AppendLine("")
                    ' cniveld accounts are summed once per account and department pair. If an
                    ' earlier configuration row already produced (cniveld, departamento), this row
                    ' adds nothing, so repeated accounts in the configuration do not create
                    ' duplicate result rows.
                    sCabecera.AppendLine("IF @cniveld is not null AND @cniveld <> '' AND NOT EXISTS(SELECT CUENTA99 FROM #SUMATORIAS WHERE CUENTA99 = @cniveld AND DEPTO99 = @Departamento)")
                    sCabecera.AppendLine("BEGIN")
                    sCabecera.AppendLine("TRUNCATE TABLE #FILTROS")
                    ' Each value UTILfn_Split returns for @cniveld and '|' goes into #FILTROS, and
                    ' the inner cursor hands the values in turn to @Filtro1, @Filtro2 and so on,
                    ' leaving @ContFiltros as their count. For two values, @Filtro1 and @Filtro2
                    ' are set, @ContFiltros is 2, and the level-2 INSERT block runs.
                    sCabecera.AppendLine("INSERT #FILTROS (VALOR) SELECT VALUE FROM UTILfn_Split(@cniveld, '|')")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("DECLARE #FILTROS_CURSOR CURSOR LOCAL")
                    sCabecera.AppendLine("FOR ")
                    sCabecera.AppendLine("SELECT * FROM #FILTROS")
                    ' The cniveld and c100 passes reuse this cursor name. Each pass closes and
                    ' deallocates it before the next DECLARE, which is what allows the name to be
                    ' declared again.
                    sCabecera.AppendLine("OPEN #FILTROS_CURSOR")
                    sCabecera.AppendLine("FETCH #FILTROS_CURSOR")
                    sCabecera.AppendLine("INTO @Valor")
                    sCabecera.AppendLine("WHILE @@FETCH_STATUS = 0")
                    sCabecera.AppendLine("BEGIN")
                    sCabecera.AppendLine("SET @ContFiltros = @ContFiltros + 1")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("IF @ContFiltros = 1" & vbTab & "SET @Filtro1 = @Valor")
                    sCabecera.AppendLine("IF @ContFiltros = 2" & vbTab & "SET @Filtro2 = @Valor")
                    sCabecera.AppendLine("IF @ContFiltros = 3" & vbTab & "SET @Filtro3 = @Valor")
                    sCabecera.AppendLine("IF @ContFiltros = 4" & vbTab & "SET @Filtro4 = @Valor")
                    sCabecera.AppendLine("IF @ContFiltros = 5" & vbTab & "SET @Filtro5 = @Valor")
                    sCabecera.AppendLine("IF @ContFiltros = 6" & vbTab & "SET @Filtro6 = @Valor")
                    sCabecera.AppendLine("IF @ContFiltros = 7" & vbTab & "SET @Filtro7 = @Valor")
                    sCabecera.AppendLine("IF @ContFiltros = 8" & vbTab & "SET @Filtro8 = @Valor")
                    sCabecera.AppendLine("IF @ContFiltros = 9" & vbTab & "SET @Filtro9 = @Valor")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("FETCH #FILTROS_CURSOR")
                    sCabecera.AppendLine("INTO @Valor")
                    sCabecera.AppendLine("End")
                    sCabecera.AppendLine("CLOSE #FILTROS_CURSOR")
                    sCabecera.AppendLine("DEALLOCATE #FILTROS_CURSOR")
                    sCabecera.AppendLine("")
                    ' 2017 * Aqui metemos las sumatorias sin porcentaje
                    'Insertamos la instrucción SELECT que va a las cuentas que no llevan porcentaje
                    'que traen valor
                    sCabecera.AppendLine(sFiltrosGrupo2.ToString)
                    ' This generated End closes the BEGIN of the cniveld IF. Each inserted block
                    ' tests a different @ContFiltros value, so at most one of them runs per
                    ' account.
                    sCabecera.AppendLine("End")
                    sCabecera.AppendLine("")

                    ' Reset again before the c100 pass so values left by the cniveld pass do not
                    ' carry over.
                    sCabecera.AppendLine("SET @ContFiltros = 0")
                    sCabecera.AppendLine("SET @Filtro1 = ''")
                    sCabecera.AppendLine("SET @Filtro2 = ''")
                    sCabecera.AppendLine("SET @Filtro3 = ''")
                    sCabecera.AppendLine("SET @Filtro4 = ''")
                    sCabecera.AppendLine("SET @Filtro5 = ''")
                    sCabecera.AppendLine("SET @Filtro6 = ''")
                    sCabecera.AppendLine("SET @Filtro7 = ''")
                    sCabecera.AppendLine("SET @Filtro8 = ''")
                    sCabecera.AppendLine("SET @Filtro9 = ''")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("-- No olvidarse de los departamentos!!!")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("/******************** CUENTAS PARA PORCENTAJE ************************************/")
                    ' c100 accounts are deduplicated on CUENTA99 alone, without the department. An
                    ' account already present under any department, including one inserted by a
                    ' cniveld pass, is not summed again.
                    sCabecera.AppendLine("IF @c100 is not null AND @c100 <> '' AND NOT EXISTS(SELECT CUENTA99 FROM #SUMATORIAS WHERE CUENTA99 = @c100)")
                    sCabecera.AppendLine("BEGIN")
                    sCabecera.AppendLine("TRUNCATE TABLE #FILTROS")
                    sCabecera.AppendLine("INSERT #FILTROS (VALOR) SELECT VALUE FROM UTILfn_Split(@c100, '|')")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("DECLARE #FILTROS_CURSOR CURSOR LOCAL")
                    sCabecera.AppendLine("FOR ")
                    sCabecera.AppendLine("SELECT * FROM #FILTROS")
                    sCabecera.AppendLine("OPEN #FILTROS_CURSOR")
                    sCabecera.AppendLine("FETCH #FILTROS_CURSOR")
                    sCabecera.AppendLine("INTO @Valor")
                    sCabecera.AppendLine("WHILE @@FETCH_STATUS = 0")
                    sCabecera.AppendLine("BEGIN")
                    sCabecera.AppendLine("SET @ContFiltros = @ContFiltros + 1")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("IF @ContFiltros = 1" & vbTab & "SET @Filtro1 = @Valor")
                    sCabecera.AppendLine("IF @ContFiltros = 2" & vbTab & "SET @Filtro2 = @Valor")
                    sCabecera.AppendLine("IF @ContFiltros = 3" & vbTab & "SET @Filtro3 = @Valor")
                    sCabecera.AppendLine("IF @ContFiltros = 4" & vbTab & "SET @Filtro4 = @Valor")
                    sCabecera.AppendLine("IF @ContFiltros = 5" & vbTab & "SET @Filtro5 = @Valor")
                    sCabecera.AppendLine("IF @ContFiltros = 6" & vbTab & "SET @Filtro6 = @Valor")
                    sCabecera.AppendLine("IF @ContFiltros = 7" & vbTab & "SET @Filtro7 = @Valor")
                    sCabecera.AppendLine("IF @ContFiltros = 8" & vbTab & "SET @Filtro8 = @Valor")
                    sCabecera.AppendLine("IF @ContFiltros = 9" & vbTab & "SET @Filtro9 = @Valor")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("FETCH #FILTROS_CURSOR")
                    sCabecera.AppendLine("INTO @Valor")
                    sCabecera.AppendLine("End")
                    sCabecera.AppendLine("CLOSE #FILTROS_CURSOR")
                    sCabecera.AppendLine("DEALLOCATE #FILTROS_CURSOR")
                    sCabecera.AppendLine("")
                    ' The c100 INSERT blocks store @d100 as DEPTO99 and, when there is a DEPTO
                    ' level, filter on it unless it is empty.
                    sCabecera.AppendLine(sFiltrosCuentas2.ToString)
                    sCabecera.AppendLine("End")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("    SET @contador = @contador + 1")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("FETCH #CONF_TABLERO_CURSOR")
                    sCabecera.AppendLine("INTO @encabezado, @cniveld, @departamento, @oper1, @c100, @d100, @nvar")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("End")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("CLOSE #CONF_TABLERO_CURSOR")
                    sCabecera.AppendLine("DEALLOCATE #CONF_TABLERO_CURSOR")
                    sCabecera.AppendLine("")
                    ' Rows come out in insertion order: configuration rows in renglon order, with
                    ' each row's cniveld sum before its c100 sum.
                    sCabecera.AppendLine("SELECT * FROM #SUMATORIAS")
                    sCabecera.AppendLine("ORDER BY ID--xyz2017")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("DROP TABLE #FILTROS")
                    sCabecera.AppendLine("DROP TABLE #SUMATORIAS")
                    sCabecera.AppendLine("")
                    sCabecera.AppendLine("End")

                    ' The whole script goes to the server as one batch, because CREATE or ALTER
                    ' PROCEDURE must be the first statement of its batch; the header comment lines
                    ' before it are allowed.
                    Return SQLDisconectedSchema.ExecuteNonQuery(sCabecera.ToString, CONFIG.CONN_STRING_BOOK)
                Else
                    ' A Nothing table is reported to the user, and the function returns 0.
                    MessageBox.Show("No pude obtener la tabla de niveles y datos.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                ' Errors are shown in a message box and not rethrown, so the function returns 0.
                ' TargetSite names the method where the exception arose.
                MessageBox.Show("Error en la función GeneraStoredProcedure(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        ''' <summary>
        ''' Crea/Modifica el Stored Procedure necesario para cargar los datos automáticos/llave
        ''' </summary>
        ''' <param name="Levels">Lista de objetos con los niveles de sumarización del tablero</param>
        ''' <param name="WSTable">Área de trabajo</param>
        ''' <param name="ConfigTable">Nombre de la tabla con la configuración del tablero a cargar</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreateBaseStoredProcedure(ByVal Levels As List(Of CLS_CONF_NIVEL), ByVal WSTable As String, ByVal ConfigTable As String, ByVal SPName As String) As Integer
            Try
                If Not Levels Is Nothing Then
                    ' Generamos una tabla para crear la lógica de la creación del SP
                    Dim dtNiveles As New DataTable("Niveles")
                    ' The column names and types match what the DataTable overload filters on
                    ' (TIPO), sorts by (ORDEN) and reads (COLUMNA).
                    dtNiveles.Columns.Add("COLUMNA", GetType(String))
                    dtNiveles.Columns.Add("COL_DESCRI", GetType(String))
                    dtNiveles.Columns.Add("TIPO", GetType(String))
                    dtNiveles.Columns.Add("ORDEN", GetType(Integer))
                    dtNiveles.Columns.Add("OCULTAR", GetType(Boolean))
                    dtNiveles.Columns.Add("SHOWPERCENTAGE", GetType(Boolean))

                    ' Nothing entries are skipped. An empty list yields an empty table, which the
                    ' other overload stops at its DATO check with a message box.
                    For Each itmObjectLevel As CLS_CONF_NIVEL In Levels
                        If Not itmObjectLevel Is Nothing Then
                            Dim FilaNivel As DataRow
                            FilaNivel = dtNiveles.NewRow
                            With itmObjectLevel
                                FilaNivel("COLUMNA") = .Columna
                                FilaNivel("COL_DESCRI") = .Col_Descri
                                FilaNivel("TIPO") = .Tipo
                                FilaNivel("ORDEN") = .Orden
                                FilaNivel("OCULTAR") = .Ocultar
                                FilaNivel("SHOWPERCENTAGE") = .ShowPercentage
                            End With
                            dtNiveles.Rows.Add(FilaNivel)
                        End If
                    Next
                    ' y la enviamos a la función que crea el Stored Procedure
                    Return CreateBaseStoredProcedure(dtNiveles, WSTable, ConfigTable, SPName)
                Else
                    ' A Nothing list is reported to the user and the function returns 0, matching
                    ' the DataTable overload's handling.
                    MessageBox.Show("No pude obtener la tabla de niveles y datos.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función GeneraStoredProcedure(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
        ''' <summary>
        ''' Obtiene un área de trabajo a partir de su nombre
        ''' </summary>
        ''' <param name="Tablero">Objeto con valores para construir la consulta</param>
        ''' <returns>Lista de objetos que cumplen con el criterio de búsqueda</returns>
        ''' <remarks></remarks>
        Public Shared Function FindBy(ByVal Tablero As CLS_EFCONF20) As List(Of CLS_EFCONF20)
            ' sWhere collects one condition per property whose value differs from a blank
            ' instance, joined with " and ". Because blank means 0 or "", a search for 0 or for an
            ' empty string cannot be expressed.
            Dim sWhere As String = ""
            ' Las comillas simples se reemplazan por dos comillas simples para permitir nombres con comillas
            ' cuando se utilice este método
            Try
                ' A Nothing template raises an exception that the Catch logs and rethrows.
                If Tablero IsNot Nothing Then
                    ' Objeto EFCONF20 vacío usado para validar qué propiedades del objeto no traen valor
                    Dim cLEFCONF20Empty As New CLS_EFCONF20

                    With Tablero

                        ' A template with only Cvebloq20 = 5 and Menu20 = 2 set produces "where
                        ' cvebloq20 = 5 and menu20 = 2 and Estatus = 'A'".
                        If .BloqDet20 <> cLEFCONF20Empty.BloqDet20 Then
                            If sWhere.Trim = "" Then sWhere &= "bloqdet20 = " & .BloqDet20 Else sWhere &= " and bloqdet20 = " & .BloqDet20
                        End If

                        ' String properties are compared after Trim and ToUpper, so
                        ' whitespace-only values count as unset, and these properties must not be
                        ' Nothing or Trim throws. The untrimmed value, passed through
                        ' Funciones.sqlEscape, goes into the condition.
                        If .ColNumDoc20.Trim.ToUpper <> cLEFCONF20Empty.ColNumDoc20.Trim.ToUpper Then
                            If sWhere.Trim = "" Then sWhere &= "colnumdoc20 = '" & Funciones.sqlEscape(.ColNumDoc20) & "'" Else sWhere &= " and colnumdoc20 = '" & Funciones.sqlEscape(.ColNumDoc20) & "'"
                        End If

                        If .Cvebloq20 <> cLEFCONF20Empty.Cvebloq20 Then
                            If sWhere.Trim = "" Then sWhere &= "cvebloq20 = " & .Cvebloq20 Else sWhere &= " and cvebloq20 = " & .Cvebloq20
                        End If

                        If .CveTin20 <> cLEFCONF20Empty.CveTin20 Then
                            If sWhere.Trim = "" Then sWhere &= "cvetin20 = " & .CveTin20 Else sWhere &= " and cvetin20 = " & .CveTin20
                        End If

                        If .Depto20 <> cLEFCONF20Empty.Depto20 Then
                            If sWhere.Trim = "" Then sWhere &= "depto20 = " & .Depto20 Else sWhere &= " and depto20 = " & .Depto20
                        End If

                        If .Estatus.Trim.ToUpper <> cLEFCONF20Empty.Estatus.Trim.ToUpper Then
                            If sWhere.Trim = "" Then sWhere &= "estatus = '" & Funciones.sqlEscape(.Estatus) & "'" Else sWhere &= " and estatus = '" & Funciones.sqlEscape(.Estatus) & "'"
                        End If

                        If .ForRep20.Trim.ToUpper <> cLEFCONF20Empty.ForRep20.Trim.ToUpper Then
                            If sWhere.Trim = "" Then sWhere &= "forrep20 = '" & Funciones.sqlEscape(.ForRep20) & "'" Else sWhere &= " and forrep20 = '" & Funciones.sqlEscape(.ForRep20) & "'"
                        End If

                        If .Id <> cLEFCONF20Empty.Id Then
                            If sWhere.Trim = "" Then sWhere &= "id = " & .Id Else sWhere &= " and id = " & .Id
                        End If

                        If .Menu20 <> cLEFCONF20Empty.Menu20 Then
                            If sWhere.Trim = "" Then sWhere &= "menu20 = " & .Menu20 Else sWhere &= " and menu20 = " & .Menu20
                        End If

                        If .Nombre20.Trim.ToUpper <> cLEFCONF20Empty.Nombre20.Trim.ToUpper Then
                            If sWhere.Trim = "" Then sWhere &= "nombre20 = '" & Funciones.sqlEscape(.Nombre20) & "'" Else sWhere &= " and nombre20 = '" & Funciones.sqlEscape(.Nombre20) & "'"
                        End If

                        If .NomRep20.Trim.ToUpper <> cLEFCONF20Empty.NomRep20.Trim.ToUpper Then
                            If sWhere.Trim = "" Then sWhere &= "nomrep20 = '" & Funciones.sqlEscape(.NomRep20) & "'" Else sWhere &= " and nomrep20 = '" & Funciones.sqlEscape(.NomRep20) & "'"
                        End If

                        If .NumEmp20 <> cLEFCONF20Empty.NumEmp20 Then
                            If sWhere.Trim = "" Then sWhere &= "numemp20 = " & .NumEmp20 Else sWhere &= " and numemp20 = " & .NumEmp20
                        End If

                        If .Procedure20.Trim.ToUpper <> cLEFCONF20Empty.Procedure20.Trim.ToUpper Then
                            If sWhere.Trim = "" Then sWhere &= "procedure20 = '" & Funciones.sqlEscape(.Procedure20) & "'" Else sWhere &= " and procedure20 = '" & Funciones.sqlEscape(.Procedure20) & "'"
                        End If

                        If .RutaXls20.Trim.ToUpper <> cLEFCONF20Empty.RutaXls20.Trim.ToUpper Then
                            If sWhere.Trim = "" Then sWhere &= "rutaxls20 = '" & Funciones.sqlEscape(.RutaXls20) & "'" Else sWhere &= " and rutaxls20 = '" & Funciones.sqlEscape(.RutaXls20) & "'"
                        End If

                        If .VistaDet20 <> cLEFCONF20Empty.VistaDet20 Then
                            If sWhere.Trim = "" Then sWhere &= "vistadet20 = " & .VistaDet20 Else sWhere &= " and vistadet20 = " & .VistaDet20
                        End If

                        If .XlsFormateado20.Trim.ToUpper <> cLEFCONF20Empty.XlsFormateado20.Trim.ToUpper Then
                            If sWhere.Trim = "" Then sWhere &= "xlsformateado20 = '" & Funciones.sqlEscape(.XlsFormateado20) & "'" Else sWhere &= " and xlsformateado20 = '" & Funciones.sqlEscape(.XlsFormateado20) & "'"
                        End If

                        ' When at least one property was set, the conditions are wrapped in WHERE
                        ' and limited to Estatus = 'A'. With none set the query has no WHERE and
                        ' returns every id regardless of status.
                        If sWhere.Trim <> String.Empty Then
                            sWhere = " where " & sWhere & " and Estatus = 'A'"
                        End If

                        Dim sql As String = "select id from dbefconf20 " & sWhere

                        Dim dt As DataTable = SQLDisconectedSchema.ExecuteDatatable(sql, CONFIG.SystemConnectionString)
                        ' With no rows, or a Nothing table, the function returns Nothing rather
                        ' than an empty list.
                        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                            FindBy = New List(Of CLS_EFCONF20)
                            For Each dRowItemSearch As DataRow In dt.Rows
                                If Not IsDBNull(dRowItemSearch.Item("id")) Then
                                    ' Each id is loaded through the Id constructor, so one extra
                                    ' query runs per match, and a row that LoadObject cannot read
                                    ' aborts the whole search through the Catch.
                                    FindBy.Add(New CLS_EFCONF20(CInt(dRowItemSearch.Item("id"))))
                                End If
                            Next
                            Return FindBy
                        End If
                    End With
                Else
                    Throw New Exception("No recibí una referencia al objecto EFCONF20")
                End If

            Catch ex As Exception
                ' The error is written to the console with the method prefix and then rethrown to
                ' the caller.
                Console.WriteLine("CLS_EFCONF20.FindBy: " & ex.Message)
                Throw ex
            End Try
        End Function

    End Class
End Namespace
