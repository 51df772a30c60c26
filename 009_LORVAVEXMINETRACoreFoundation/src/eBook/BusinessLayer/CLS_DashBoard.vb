' Builds a report table from one configuration record: LoadObject copies the record into
' properties, and its column configuration loads on first use, split into level, department, data
' and formula lists. GetInitialPresentation must run first. It creates the presentation table and
' a one-row accumulator, fetches sums from a stored procedure, then walks the ordered operations,
' each changing, snapshotting or clearing the accumulator and perhaps printing a row with ratios
' to a base. GetDrillDownTable reuses those layouts to group the workspace table one level below a
' pipe-separated key, ending at a document number. Other members fetch the Excel template, export
' to Excel, and list and search records.
Option Explicit On
Option Infer On

Imports System.IO
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer

Namespace eBook.BusinessLayer
''' <summary>
''' The parameterless constructor leaves the record reference empty, so ColumnsConfiguration and
''' every list built on it stay Nothing. FindBy uses such an instance as the baseline of default
''' property values. The Integer and record constructors both go through LoadObject.
''' </summary>
Public Class CLS_DashBoard

#Region "Declares"
    'CLS_EFCONF20
    Dim m_DashBoard As DataLayer.CLS_EFCONF20
    ''' <summary>
    ''' Ordered operation rows for the current record, reloaded on every GetInitialPresentation
    ''' call. PopulatePresentationTable processes them strictly in list order because each operation
    ''' builds on the accumulator left by the previous ones.
    ''' </summary>
    Dim m_RowOperationConfig As List(Of DataLayer.CLS_DashBoardOperationConfig)
    ''' <summary>
    ''' Rebuilt by CreatePresentationTable on each GetInitialPresentation call and handed to the
    ''' caller by reference. GetDrillDownTable clones its columns, so it must exist before any
    ''' drill-down.
    ''' </summary>
    Dim m_PresentationTable As DataTable

#End Region

#Region "CLS_EFCONF20"

    ''' <summary>
    ''' LoadObject maps code "M" to Menu and "R" to DashBoard, and FindBy maps back. Charts has the
    ''' same underlying value as DashBoard, so a Charts filter is written as "R". An unrecognised
    ''' code leaves MenuType unchanged, which on a new instance is Menu.
    ''' </summary>
    Public Enum eMenuType
        Menu
        DashBoard
        Charts = DashBoard
    End Enum

    ''' <summary>
    ''' Stored as "A" or "D". Any other code leaves Status unchanged, which on a new instance is
    ''' Active because it is the first member.
    ''' </summary>
    Public Enum eStatus
        Active
        Deleted
    End Enum

    Public Property Id As Integer
    Public Property Name As String = ""
    Public Property Prompt As String

    Public Property ConfigurationTable As String = ""
    Public Property ParentId As Integer

    Public Property Status As eStatus
    Public Property MenuType As eMenuType
    ''' <summary>
    ''' The setter mirrors the value into the loaded record so both stay equal. The WorkSpace
    ''' property builds its object from this id only on its first read.
    ''' </summary>
    Public Property WorkSpaceId As Integer
        Set(value As Integer)
            m_WorkSpaceId = value
            If m_DashBoard IsNot Nothing Then
                m_DashBoard.Cvebloq20 = value
            End If
        End Set
        Get
            Return m_WorkSpaceId
        End Get
    End Property

    Public Property ExcelPath As String = ""
    Public Property FormattedXlsFullPath As String = ""

    Public Property CrystalReport As String = ""
    Public Property maximoDetalleElnoroERP As Boolean = False
    Public Property idReportElnoroERP As Integer = 0

    Public Property FormattedXlsIsPublished As Boolean

    Public Property StoredProcedureName As String = ""
    ''' <summary>
    ''' A value above zero, together with a non-empty DocumentIdColumnName, lets GetDrillDownTable
    ''' return a document number once every level of the key is fixed.
    ''' </summary>
    Public Property DetailsBookId As Integer
    Public Property DetailViewId As Integer

    Public Property DocumentIdColumnName As String = ""

    Public Property AllowZeros As Boolean

#End Region

#Region "CLS_DASHBOARD_COLUMNCONFIG"

    ''' <summary>
    ''' Loaded lazily from the column-configuration store, filtered by this record's Id, and only
    ''' when a record is loaded. While the lookup yields Nothing, the query runs again on each read.
    ''' Assigning a list through the setter does not refresh LevelColumns, DepartmentColumns,
    ''' DataColumns or FormulaColumns once they have been read, since each caches its own list.
    ''' </summary>
    Private m_ColumnsConfiguration As List(Of CLS_DashBoard_ColumnConfiguration)
    ''' <summary>
    ''' Esta propiedad se lleva a cabo la carga solo cuando se hace la primera llamada
    ''' </summary>
    Public Property ColumnsConfiguration() As List(Of CLS_DashBoard_ColumnConfiguration)
        Get
            If m_ColumnsConfiguration Is Nothing Then
                If m_DashBoard IsNot Nothing Then
                    Dim Columns As New CLS_DashBoard_ColumnConfiguration
                    Columns.DashBoardId = Id
                    m_ColumnsConfiguration = CLS_DashBoard_ColumnConfiguration.FindBy(Columns)
                End If
            End If
            Return m_ColumnsConfiguration
        End Get
        Set(value As List(Of CLS_DashBoard_ColumnConfiguration))
            m_ColumnsConfiguration = value
        End Set
    End Property

    Private m_LevelColumns As List(Of CLS_DashBoard_ColumnConfiguration)
    ''' <summary>
    ''' Obtiene las columnas que se tomaran en cuenta el importe de niveles para una consulta
    ''' </summary>
    Public ReadOnly Property LevelColumns() As List(Of CLS_DashBoard_ColumnConfiguration)
        Get
            ' Entries keep the order of ColumnsConfiguration, and that order matters: position i
            ' is matched against the i-th segment of a pipe-separated key in DetailAccount and
            ' GetDrillDownTable. With levels A then B, the key "4000|01" means A = 4000 and B =
            ' 01. Null entries are skipped, and an empty configuration yields an empty list.
            If m_LevelColumns Is Nothing Then
                If ColumnsConfiguration IsNot Nothing Then
                    m_LevelColumns = New List(Of CLS_DashBoard_ColumnConfiguration)
                    For Each cItem As CLS_DashBoard_ColumnConfiguration In ColumnsConfiguration
                        If cItem IsNot Nothing Then
                            If cItem.ColumnType = CLS_DashBoard_ColumnConfiguration.eConfigurationType.Level Then
                                Me.m_LevelColumns.Add(cItem)
                            End If
                        End If
                    Next
                End If
            End If
            Return m_LevelColumns
        End Get
    End Property

    Private m_DepartmentColumns As List(Of CLS_DashBoard_ColumnConfiguration)
    ''' <summary>
    ''' Obtiene las columnas que se tomaran en cuenta el importe de Departmentes para una consulta
    ''' </summary>
    Public ReadOnly Property DepartmentColumns() As List(Of CLS_DashBoard_ColumnConfiguration)
        Get
            If m_DepartmentColumns Is Nothing Then
                If ColumnsConfiguration IsNot Nothing Then
                    m_DepartmentColumns = New List(Of CLS_DashBoard_ColumnConfiguration)
                    For Each cItem As CLS_DashBoard_ColumnConfiguration In ColumnsConfiguration
                        If cItem IsNot Nothing Then
                            If cItem.ColumnType = CLS_DashBoard_ColumnConfiguration.eConfigurationType.Department Then
                                Me.m_DepartmentColumns.Add(cItem)
                            End If
                        End If
                    Next
                End If
            End If
            Return m_DepartmentColumns
        End Get
    End Property

    Private m_DataColumns As List(Of CLS_DashBoard_ColumnConfiguration)
    ''' <summary>
    ''' Obtiene las columnas que se tomaran en cuenta el importe de datos para una consulta
    ''' </summary>
    Public ReadOnly Property DataColumns() As List(Of CLS_DashBoard_ColumnConfiguration)
        Get
            If m_DataColumns Is Nothing Then
                ' Unlike the other filtered lists, this one stays Nothing when the configuration
                ' is empty rather than becoming an empty list, so callers check for Nothing before
                ' Count. Its order fixes the order of value columns in the presentation table and
                ' the accumulator.
                If ColumnsConfiguration IsNot Nothing AndAlso ColumnsConfiguration.Count > 0 Then
                    m_DataColumns = New List(Of CLS_DashBoard_ColumnConfiguration)
                    For Each cItem As CLS_DashBoard_ColumnConfiguration In ColumnsConfiguration
                        If cItem IsNot Nothing Then
                            If cItem.ColumnType = CLS_DashBoard_ColumnConfiguration.eConfigurationType.Data Then
                                Me.m_DataColumns.Add(cItem)
                            End If
                        End If
                    Next
                End If
            End If
            Return m_DataColumns
        End Get
    End Property

    Private m_FormulaColumns As List(Of CLS_DashBoard_ColumnConfiguration)
    ''' <summary>
    ''' Obtiene las columnas de fórmula para una consulta
    ''' </summary>
    Public ReadOnly Property FormulaColumns() As List(Of CLS_DashBoard_ColumnConfiguration)
        Get
            If m_FormulaColumns Is Nothing Then
                If ColumnsConfiguration IsNot Nothing Then
                    m_FormulaColumns = New List(Of CLS_DashBoard_ColumnConfiguration)
                    For Each cItem As CLS_DashBoard_ColumnConfiguration In ColumnsConfiguration
                        If cItem IsNot Nothing Then
                            If cItem.ColumnType = CLS_DashBoard_ColumnConfiguration.eConfigurationType.Formula Then
                                Me.m_FormulaColumns.Add(cItem)
                            End If
                        End If
                    Next
                End If
            End If
            Return m_FormulaColumns
        End Get
    End Property


#End Region

#Region "CLS_WorkSpace"

    Private m_WorkSpaceId As Integer
    Private m_WorkSpace As CLS_WorkSpace
    Public Property WorkSpace() As CLS_WorkSpace
        Get
            If m_WorkSpace Is Nothing Then
                ' Only a positive id builds a workspace. Otherwise this returns Nothing, and the
                ' drill-down methods that read TableName end in a wrapped exception.
                If WorkSpaceId > 0 Then
                    m_WorkSpace = New CLS_WorkSpace(WorkSpaceId)
                End If
            End If
            Return m_WorkSpace
        End Get
        Set(value As CLS_WorkSpace)
            m_WorkSpace = value
        End Set
    End Property
#End Region

    Private m_Acumulator As DataTable
    ''' <summary>
    ''' Exposes the same table object as the field. CreatePresentationTable replaces it with a new
    ''' empty table on each run, and GetDrillDownTable clones it as the template for the totals it
    ''' passes down when recursing.
    ''' </summary>
    Public Property Acumulator As DataTable
        Get
            Return m_Acumulator
        End Get
        Set(value As DataTable)
            m_Acumulator = value
        End Set
    End Property

#Region "Construct"

    Public Sub New()
    End Sub

    Public Sub New(ByVal Id As Integer)
        LoadObject(New DataLayer.CLS_EFCONF20(Id))
    End Sub

    Public Sub New(ByVal DashBoard As DataLayer.CLS_EFCONF20)
        LoadObject(DashBoard)
    End Sub

#End Region

#Region "Permission Methods"

    ''' <summary>
    ''' Keeps a reference to the record, since ColumnsConfiguration and GetInitialPresentation read
    ''' from it later, and copies each field into a property. A Nothing record leaves every property
    ''' at its default and the reference empty. Failures are rethrown as a new exception whose
    ''' message is prefixed with the method name, as in the other methods here with a Try block,
    ''' except the Excel export, which rethrows the original exception.
    ''' </summary>
    Private Sub LoadObject(ByVal DashBoard As DataLayer.CLS_EFCONF20)

        Try
            If DashBoard IsNot Nothing Then
                m_DashBoard = DashBoard
                With m_DashBoard
                    AllowZeros = .AllowZeros
                    ConfigurationTable = .NomRep20
                    DetailsBookId = .BloqDet20
                    DetailViewId = .VistaDet20
                    DocumentIdColumnName = .ColNumDoc20
                    ExcelPath = .RutaXls20
                    FormattedXlsFullPath = .XlsFormateado20
                    FormattedXlsIsPublished = .AttachFormateado20
                    Id = .Id
                    ' Codes are trimmed and upper-cased before matching, so " r" selects
                    ' DashBoard.
                    Select Case .ForRep20.Trim.ToUpper
                        Case "M"
                            MenuType = eMenuType.Menu
                        Case "R"
                            MenuType = eMenuType.DashBoard
                    End Select
                    Name = .Nombre20
                    ParentId = .Menu20
                    ' Same normalisation: " a " becomes Active and "d" becomes Deleted.
                    Select Case .Estatus.Trim.ToUpper
                        Case "A"
                            Status = eStatus.Active
                        Case "D"
                            Status = eStatus.Deleted
                    End Select
                    StoredProcedureName = .Procedure20
                    ' Assigned after m_DashBoard is set, so the WorkSpaceId setter writes the same
                    ' value straight back into the record.
                    WorkSpaceId = .Cvebloq20
                    Prompt = .Prompt20
                    CrystalReport = .crystalReports
                    maximoDetalleElnoroERP = .maximoDetalleCaroneERP
                    idReportElnoroERP = .idReportCaroneERP
                End With
            End If
        Catch ex As Exception
            Dim msg As String = "CLS_DashBoard.LoadObject: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Sub


    ''' <summary>
    ''' Returns Nothing when no record is loaded. The order is required. Operations are loaded
    ''' before the walk. CreatePresentationTable builds the columns and a fresh accumulator that
    ''' GetSaldoCuenta clones. The column configuration is converted to data-layer objects and
    ''' passed to the stored-procedure load, whose result feeds PopulatePresentationTable. Calling
    ''' it again rebuilds both tables from scratch.
    ''' </summary>
    Public Function GetInitialPresentation() As DataTable
        Dim dtReturn As DataTable = Nothing

        Try
            If Me.m_DashBoard IsNot Nothing Then
                'Cargamos los valores para las operaciones
                Me.m_RowOperationConfig = Me.m_DashBoard.GetOperationConfig
                'Creamos la tabla
                Me.CreatePresentationTable()
                Dim ColumnConfig As List(Of DataLayer.CLS_CONF_NIVEL) = Nothing
                If ColumnsConfiguration IsNot Nothing AndAlso ColumnsConfiguration.Count > 0 Then
                    ColumnConfig = New List(Of DataLayer.CLS_CONF_NIVEL)
                    For Each LocalColumn As CLS_DashBoard_ColumnConfiguration In ColumnsConfiguration
                        If LocalColumn IsNot Nothing Then
                            ColumnConfig.Add(LocalColumn.Convert2DataObject)
                        End If
                    Next
                End If

                ' GetSaldoCuenta reads the returned sums through the CUENTA99 and DEPTO99 columns
                ' plus one column per data column. ColumnConfig stays Nothing when there is no
                ' column configuration.
                Dim dtSummatories As DataTable = Me.m_DashBoard.LoadSummatoriesFromStoredProcedure(ColumnConfig)
                ' An id column is dropped so that only account, department and amount columns
                ' remain for GetSaldoCuenta to copy into balance rows.
                If dtSummatories.Columns.Contains("id") Then
                    dtSummatories.Columns.Remove("id")
                End If
                'Poblamos la tabla
                PopulatePresentationTable(dtSummatories)
                ' The returned table is the instance field itself, so the caller holds the same
                ' object whose layout GetDrillDownTable later clones.
                dtReturn = m_PresentationTable
            End If
        Catch ex As Exception
            Dim msg As String = "CLS_DashBoard.GetInitialPresentation: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Crea la estructura de las columnas de la tabla en base a la configuración de números
    ''' </summary>
    Private Sub CreatePresentationTable()
        Try
            ' The nine text columns hold the label, the pipe-separated key that can be passed to
            ' GetDrillDownTable, the department, an annex reference with its icon marker, three
            ' CampoCrystal values and an account code. All of them are filled from the operation
            ' row.
            Me.m_PresentationTable = New DataTable("DashBoardTable")
            With Me.m_PresentationTable
                'Creamos las columnas de identificación
                .Columns.Add("DISPLAYMEMBER", GetType(System.String))
                .Columns.Add("VALUEMEMBER", GetType(System.String))
                .Columns.Add("DEPTOMEMBER", GetType(System.String))
                .Columns.Add("ANEXO", GetType(System.String))
                .Columns.Add("ANEXO_ICON", GetType(System.String))
                .Columns.Add("CampoCrystal1", GetType(System.String))
                .Columns.Add("CampoCrystal2", GetType(System.String))
                .Columns.Add("CampoCrystal3", GetType(System.String))
                .Columns.Add("CUENTACONTABLE", GetType(System.String))


            End With

            'Creamos la tabla temporal acumuladora
            Me.m_Acumulator = New DataTable("Acumulator")

            'Cargamos las columnas de datos
            If DataColumns IsNot Nothing AndAlso DataColumns.Count > 0 Then
                ' Each data column, say Saldo, adds a Double column Saldo and a Double column
                ' "Saldo %" for its ratio, while the accumulator gets only Saldo. The arithmetic
                ' helpers, GetSaldoCuenta and WriteAmmountInRow all iterate the accumulator's
                ' column list, so it must match the data-column names exactly.
                For Each ColumnItem As CLS_DashBoard_ColumnConfiguration In DataColumns
                    If ColumnItem IsNot Nothing Then
                        Me.m_PresentationTable.Columns.Add(New DataColumn(ColumnItem.ColumnName, GetType(System.Double)))
                        Me.m_PresentationTable.Columns.Add(New DataColumn(ColumnItem.ColumnName & " %", GetType(System.Double)))
                        'Create
                        Me.m_Acumulator.Columns.Add(New DataColumn(ColumnItem.ColumnName, GetType(System.Double)))
                    End If
                Next
            End If

            ' Formula columns are added after the data columns so their expressions can refer to
            ' them. Entries without a name or an expression are skipped.
            If FormulaColumns IsNot Nothing AndAlso FormulaColumns.Count > 0 Then
                For Each cItem As CLS_DashBoard_ColumnConfiguration In FormulaColumns
                    If cItem IsNot Nothing AndAlso Not String.IsNullOrEmpty(cItem.ColumnName) AndAlso Not String.IsNullOrEmpty(cItem.DescriptionColumn) Then
                        ' The third argument makes this an expression column: the DataTable
                        ' computes its value from the other columns of the same row.
                        ' WriteAmmountInRow therefore never writes it, and an invalid expression
                        ' fails here with the formula text in the message.
                        Dim newColumn As DataColumn = New DataColumn(cItem.ColumnName, GetType(System.Double), cItem.DescriptionColumn)
                        newColumn.DefaultValue = 0
                        Try
                            Me.m_PresentationTable.Columns.Add(newColumn)
                        Catch ex As Exception
                            Throw New Exception("No es posible agregar una columna que debe tener error en su fórmula: " & cItem.DescriptionColumn)
                        End Try
                    End If
                Next
            End If

        Catch ex As Exception
            Dim msg As String = "CLS_DashBoard.CreatePresentationTable: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Pobla los datos de la tabla de presentación
    ''' </summary>
    Private Sub PopulatePresentationTable(ByVal dtSummatories As DataTable)
        ' Walks m_RowOperationConfig in order against the single-row accumulator, which carries
        ' over from one operation to the next until "=", "T" or "S" clears it. Clearing the table
        ' removes rows but keeps the columns built by CreatePresentationTable. Nothing is written
        ' when no operations were loaded.
        Dim nRow As Integer
        Try
            Me.m_PresentationTable.Clear()
            'Cargamos las operaciones
            If Me.m_RowOperationConfig IsNot Nothing Then

                ' Named snapshots of the accumulator, one table per variable, live only for this
                ' walk. A later operation whose account code equals a variable name reads the
                ' snapshot instead of the stored-procedure sums, so a variable must be saved
                ' before it is referenced.
                Dim dsLocalVariables As New DataSet("Variables")
                Dim dsLocalSummatories As New DataSet("SaldosCalculados")

                For Each OperationItem As DataLayer.CLS_DashBoardOperationConfig In Me.m_RowOperationConfig
                    Dim Operation As DataLayer.CLS_DashBoardOperationConfig = OperationItem
                    nRow += 1
                    Dim grabarDataRow As Boolean = True
                    If grabarDataRow Then
                        ' Codes are trimmed and upper-cased. A code outside the listed cases
                        ' produces no row and leaves the accumulator untouched.
                        Select Case Operation.Oper1.Trim.ToUpper
                            ' A heading row carries labels only, with no amounts, and is written
                            ' only when Print_Row is set. Only then is its variable saved,
                            ' snapshotting the accumulator as it stands without changing it.
                            Case "N" 'Encabezado
                                Dim auxRow As Integer = 1
                                If Operation.Print_Row Then
                                    Dim drNew = Me.m_PresentationTable.NewRow
                                    ' IIf evaluates both arguments before choosing. The heading is
                                    ' used when present, otherwise the account code.
                                    drNew("DISPLAYMEMBER") = IIf(Operation.Encabezado.Trim <> "", Operation.Encabezado.Trim, Operation.CNivelD.Trim)
                                    drNew("VALUEMEMBER") = ""
                                    drNew("DEPTOMEMBER") = ""
                                    'Aquí buscamos el valor
                                    drNew("ANEXO") = Operation.Anexo.Trim
                                    If Not drNew("ANEXO").ToString.Trim = String.Empty Then
                                        drNew("ANEXO_ICON") = "Anexo"
                                    End If

                                    ' nVar is passed as the variable name. A value of 3 stores the
                                    ' snapshot under "3", and an operation whose account code is
                                    ' "3" later reads it back.
                                    If Operation.nVar > 0 Then
                                        SaveInVariable(m_Acumulator, Operation.nVar, dsLocalVariables)
                                    End If
                                    drNew("CampoCrystal1") = Operation.CampoCrystal1.ToString.Trim()
                                    drNew("CampoCrystal2") = Operation.CampoCrystal2.ToString.Trim()
                                    drNew("CampoCrystal3") = Operation.CampoCrystal3.ToString.Trim()
                                    drNew("CUENTACONTABLE") = Operation.CuentaContable.ToString.Trim()
                                    Me.m_PresentationTable.Rows.Add(drNew)
                                End If
                            ' Two balances are fetched: the row's own account and department, and
                            ' the base account C100 with department D100, which is the divisor for
                            ' the ratio columns. Only the row's balance changes the accumulator;
                            ' the base only feeds WriteAmmountInRow. An empty base code yields a
                            ' table with no rows, so every ratio is 0.
                            Case "+" 'Suma a acumulador
                                Dim auxRow As Integer = 1
                                Dim dtSaldoLocal As DataTable = Me.GetSaldoCuenta(Operation.CNivelD.Trim, Operation.Departamento.Trim, dsLocalVariables, dsLocalSummatories, dtSummatories)
                                Dim dtSaldoLocal100 As DataTable = Me.GetSaldoCuenta(Operation.C100.Trim, Operation.D100.Trim, dsLocalVariables, dsLocalSummatories, dtSummatories)
                                Me.AddToAcumulator(dtSaldoLocal)
                                If Operation.nVar > 0 Then
                                    Me.SaveInVariable(Me.m_Acumulator, Operation.nVar, dsLocalVariables)
                                End If
                                If Operation.Print_Row Then
                                    Dim drNew = Me.m_PresentationTable.NewRow
                                    drNew("DISPLAYMEMBER") = IIf(Operation.Encabezado.Trim <> String.Empty, Operation.Encabezado.Trim, Operation.CNivelD.Trim)
                                    drNew("VALUEMEMBER") = Operation.CNivelD.Trim()
                                    drNew("DEPTOMEMBER") = Operation.Departamento.Trim()
                                    'Aquí buscamos el valor
                                    drNew("ANEXO") = Operation.Anexo.Trim
                                    If Not drNew("ANEXO").ToString.Trim = String.Empty Then
                                        drNew("ANEXO_ICON") = "Anexo"
                                    End If
                                    ' The printed amounts are the operation's own balance, not the
                                    ' running accumulator.
                                    Me.WriteAmmountInRow(drNew, dtSaldoLocal, dtSaldoLocal100)
                                    drNew("CampoCrystal1") = Operation.CampoCrystal1.ToString.Trim()
                                    drNew("CampoCrystal2") = Operation.CampoCrystal2.ToString.Trim()
                                    drNew("CampoCrystal3") = Operation.CampoCrystal3.ToString.Trim()
                                    drNew("CUENTACONTABLE") = Operation.CuentaContable.ToString.Trim()
                                    Me.m_PresentationTable.Rows.Add(drNew)
                                End If
                            ' Same as "+" but subtracted. The printed row still shows the balance
                            ' with its own sign; for example, 40 is printed while the accumulator
                            ' drops from 100 to 60.
                            Case "-" 'Resta al acumulador
                                Dim auxRow As Integer = 1
                                Dim dtSaldoLocal As DataTable = Me.GetSaldoCuenta(Operation.CNivelD.Trim, Operation.Departamento.Trim, dsLocalVariables, dsLocalSummatories, dtSummatories)
                                Dim dtSaldoLocal100 As DataTable = Me.GetSaldoCuenta(Operation.C100.Trim, Operation.D100.Trim, dsLocalVariables, dsLocalSummatories, dtSummatories)
                                Me.SubstractToAcumulator(dtSaldoLocal)
                                If Operation.nVar > 0 Then
                                    Me.SaveInVariable(Me.m_Acumulator, Operation.nVar, dsLocalVariables)
                                End If
                                If Operation.Print_Row Then
                                    Dim drNew = Me.m_PresentationTable.NewRow
                                    drNew("DISPLAYMEMBER") = IIf(Operation.Encabezado.Trim <> String.Empty, Operation.Encabezado.Trim, Operation.CNivelD.Trim)
                                    drNew("VALUEMEMBER") = Operation.CNivelD.Trim()
                                    drNew("DEPTOMEMBER") = Operation.Departamento.Trim()
                                    'Aquí buscamos el valor
                                    drNew("ANEXO") = Operation.Anexo.Trim
                                    If Not drNew("ANEXO").ToString.Trim = String.Empty Then
                                        drNew("ANEXO_ICON") = "Anexo"
                                    End If
                                    Me.WriteAmmountInRow(drNew, dtSaldoLocal, dtSaldoLocal100)
                                    drNew("CampoCrystal1") = Operation.CampoCrystal1.ToString.Trim()
                                    drNew("CampoCrystal2") = Operation.CampoCrystal2.ToString.Trim()
                                    drNew("CampoCrystal3") = Operation.CampoCrystal3.ToString.Trim()
                                    drNew("CUENTACONTABLE") = Operation.CuentaContable.ToString.Trim()
                                    Me.m_PresentationTable.Rows.Add(drNew)
                                End If
                            ' Multiplies column by column. When the accumulator is still empty it
                            ' is seeded with zeros rather than the operand, so a block that starts
                            ' with "*" stays at 0.
                            Case "*" 'Multiplica al acumulador
                                Dim auxRow As Integer = 1
                                Dim dtSaldoLocal As DataTable = Me.GetSaldoCuenta(Operation.CNivelD.Trim, Operation.Departamento.Trim, dsLocalVariables, dsLocalSummatories, dtSummatories)
                                Dim dtSaldoLocal100 As DataTable = Me.GetSaldoCuenta(Operation.C100.Trim, Operation.D100.Trim, dsLocalVariables, dsLocalSummatories, dtSummatories)
                                Me.MultiplyToAcumulator(dtSaldoLocal)
                                If Operation.nVar > 0 Then
                                    Me.SaveInVariable(Me.m_Acumulator, Operation.nVar, dsLocalVariables)
                                End If
                                If Operation.Print_Row Then
                                    Dim drNew = Me.m_PresentationTable.NewRow
                                    drNew("DISPLAYMEMBER") = IIf(Operation.Encabezado.Trim <> String.Empty, Operation.Encabezado.Trim, Operation.CNivelD.Trim)
                                    drNew("VALUEMEMBER") = Operation.CNivelD.Trim
                                    drNew("DEPTOMEMBER") = Operation.Departamento.Trim
                                    'Aquí buscamos el valor
                                    drNew("ANEXO") = Operation.Anexo.Trim
                                    If Not drNew("ANEXO").ToString.Trim = String.Empty Then
                                        drNew("ANEXO_ICON") = "Anexo"
                                    End If
                                    Me.WriteAmmountInRow(drNew, dtSaldoLocal, dtSaldoLocal100)
                                    drNew("CampoCrystal1") = Operation.CampoCrystal1.ToString.Trim()
                                    drNew("CampoCrystal2") = Operation.CampoCrystal2.ToString.Trim()
                                    drNew("CampoCrystal3") = Operation.CampoCrystal3.ToString.Trim()
                                    drNew("CUENTACONTABLE") = Operation.CuentaContable.ToString.Trim()
                                    Me.m_PresentationTable.Rows.Add(drNew)
                                End If
                            ' Divides column by column, writing 0 wherever the divisor is 0, so
                            ' 150 / 3 gives 50 and 150 / 0 gives 0. An empty accumulator is seeded
                            ' with zeros.
                            Case "/" 'Divide al acumulador
                                Dim auxRow As Integer = 1
                                Dim dtSaldoLocal As DataTable = Me.GetSaldoCuenta(Operation.CNivelD.Trim, Operation.Departamento.Trim, dsLocalVariables, dsLocalSummatories, dtSummatories)
                                Dim dtSaldoLocal100 As DataTable = Me.GetSaldoCuenta(Operation.C100.Trim, Operation.D100.Trim, dsLocalVariables, dsLocalSummatories, dtSummatories)
                                Me.DivideToAcumulator(dtSaldoLocal)
                                If Operation.nVar > 0 Then
                                    Me.SaveInVariable(Me.m_Acumulator, Operation.nVar, dsLocalVariables)
                                End If
                                If Operation.Print_Row Then
                                    Dim drNew = Me.m_PresentationTable.NewRow
                                    drNew("DISPLAYMEMBER") = IIf(Operation.Encabezado.Trim <> String.Empty, Operation.Encabezado.Trim, Operation.CNivelD.Trim)
                                    drNew("VALUEMEMBER") = Operation.CNivelD.Trim
                                    drNew("DEPTOMEMBER") = Operation.Departamento.Trim
                                    'Aquí buscamos el valor
                                    drNew("ANEXO") = Operation.Anexo.Trim
                                    If Not drNew("ANEXO").ToString.Trim = String.Empty Then
                                        drNew("ANEXO_ICON") = "Anexo"
                                    End If
                                    Me.WriteAmmountInRow(drNew, dtSaldoLocal, dtSaldoLocal100)
                                    drNew("CampoCrystal1") = Operation.CampoCrystal1.ToString.Trim()
                                    drNew("CampoCrystal2") = Operation.CampoCrystal2.ToString.Trim()
                                    drNew("CampoCrystal3") = Operation.CampoCrystal3.ToString.Trim()
                                    drNew("CUENTACONTABLE") = Operation.CuentaContable.ToString.Trim()
                                    Me.m_PresentationTable.Rows.Add(drNew)
                                End If
                            ' Expands the account into individual rows through DetailAccount,
                            ' which prints each row and adds it to the accumulator itself. Only
                            ' the base balance is fetched here, and nVar and Print_Row are not
                            ' consulted for this code.
                            Case "D" 'Detalle
                                Dim auxRow As Integer = 1
                                Dim dtSaldoLocal As DataTable = Me.GetSaldoCuenta(Operation.C100.Trim, Operation.D100.Trim, dsLocalVariables, dsLocalSummatories, dtSummatories)
                                Dim sEncabezado As String = IIf(Operation.Encabezado.Trim <> String.Empty, Operation.Encabezado.Trim, Operation.CNivelD.Trim)
                                Me.DetailAccount(Operation.CNivelD.Trim, sEncabezado, Operation.Departamento.Trim, dtSaldoLocal, dsLocalVariables, dsLocalSummatories)
                            ' Printed regardless of Print_Row and without the CampoCrystal and
                            ' CUENTACONTABLE values. The balance is written to the row before
                            ' being added to the accumulator, and the row is appended after the
                            ' variable is saved.
                            Case "M" 'Menos
                                Dim auxRow As Integer = 1
                                Dim drNew = Me.m_PresentationTable.NewRow
                                drNew("DISPLAYMEMBER") = IIf(Operation.Encabezado.Trim <> String.Empty, Operation.Encabezado.Trim, Operation.CNivelD.Trim)
                                drNew("VALUEMEMBER") = Operation.CNivelD.Trim
                                drNew("DEPTOMEMBER") = Operation.Departamento.Trim
                                'Aquí buscamos el valor
                                drNew("ANEXO") = Operation.Anexo.Trim
                                If Not drNew("ANEXO").ToString.Trim = String.Empty Then
                                    drNew("ANEXO_ICON") = "Anexo"
                                End If
                                Dim dtSaldoLocal As DataTable = Me.GetSaldoCuenta(Operation.CNivelD.Trim, Operation.Departamento.Trim, dsLocalVariables, dsLocalSummatories, dtSummatories)
                                Dim dtSaldoLocal100 As DataTable = Me.GetSaldoCuenta(Operation.C100.Trim, Operation.D100.Trim, dsLocalVariables, dsLocalSummatories, dtSummatories)
                                Me.WriteAmmountInRow(drNew, dtSaldoLocal, dtSaldoLocal100)
                                Me.AddToAcumulator(dtSaldoLocal)
                                If Operation.nVar > 0 Then
                                    Me.SaveInVariable(Me.m_Acumulator, Operation.nVar, dsLocalVariables)
                                End If
                                Me.m_PresentationTable.Rows.Add(drNew)
                            ' Mirror of "M" that subtracts the balance instead of adding it.
                            Case "R" 'Resta
                                Dim auxRow As Integer = 1
                                Dim drNew = Me.m_PresentationTable.NewRow
                                drNew("DISPLAYMEMBER") = IIf(Operation.Encabezado.Trim <> String.Empty, Operation.Encabezado.Trim, Operation.CNivelD.Trim)
                                drNew("VALUEMEMBER") = Operation.CNivelD.Trim
                                drNew("DEPTOMEMBER") = Operation.Departamento.Trim
                                'Aquí buscamos el valor
                                drNew("ANEXO") = Operation.Anexo.Trim
                                If Not drNew("ANEXO").ToString.Trim = String.Empty Then
                                    drNew("ANEXO_ICON") = "Anexo"
                                End If
                                Dim dtSaldoLocal As DataTable = Me.GetSaldoCuenta(Operation.CNivelD.Trim, Operation.Departamento.Trim, dsLocalVariables, dsLocalSummatories, dtSummatories)
                                Dim dtSaldoLocal100 As DataTable = Me.GetSaldoCuenta(Operation.C100.Trim, Operation.D100.Trim, dsLocalVariables, dsLocalSummatories, dtSummatories)
                                Me.WriteAmmountInRow(drNew, dtSaldoLocal, dtSaldoLocal100)
                                Me.SubstractToAcumulator(dtSaldoLocal)
                                If Operation.nVar > 0 Then
                                    Me.SaveInVariable(Me.m_Acumulator, Operation.nVar, dsLocalVariables)
                                End If
                                Me.m_PresentationTable.Rows.Add(drNew)
                            ' Adds the row's own balance, which is nothing when its account code
                            ' is empty, then prints the accumulator itself as a subtotal with
                            ' ratios to the base. The variable is saved before ClearAcumulator, so
                            ' it keeps the subtotal: +100, -40 and "=" store and print 60. The
                            ' next operation then starts from an empty accumulator.
                            Case "=" 'Resultado de la suma de Acumulador
                                Dim auxRow As Integer = 1
                                Me.AddToAcumulator(Me.GetSaldoCuenta(Operation.CNivelD.Trim, Operation.Departamento.Trim, dsLocalVariables, dsLocalSummatories, dtSummatories))
                                Dim dtSaldoLocal100 As DataTable = Me.GetSaldoCuenta(Operation.C100.Trim, Operation.D100.Trim, dsLocalVariables, dsLocalSummatories, dtSummatories)
                                If Operation.nVar > 0 Then
                                    Me.SaveInVariable(Me.m_Acumulator, Operation.nVar, dsLocalVariables)
                                End If
                                If Operation.Print_Row Then
                                    Dim drNew = Me.m_PresentationTable.NewRow
                                    drNew("DISPLAYMEMBER") = IIf(Operation.Encabezado.Trim <> String.Empty, Operation.Encabezado.Trim, Operation.CNivelD.Trim)
                                    drNew("VALUEMEMBER") = Operation.CNivelD.Trim
                                    drNew("DEPTOMEMBER") = Operation.Departamento.Trim
                                    'Aquí buscamos el valor
                                    drNew("ANEXO") = Operation.Anexo.Trim
                                    If Not drNew("ANEXO").ToString.Trim = String.Empty Then
                                        drNew("ANEXO_ICON") = "Anexo"
                                    End If
                                    Me.WriteAmmountInRow(drNew, Me.m_Acumulator, dtSaldoLocal100)
                                    drNew("CampoCrystal1") = Operation.CampoCrystal1.ToString.Trim()
                                    drNew("CampoCrystal2") = Operation.CampoCrystal2.ToString.Trim()
                                    drNew("CampoCrystal3") = Operation.CampoCrystal3.ToString.Trim()
                                    drNew("CUENTACONTABLE") = Operation.CuentaContable.ToString.Trim()
                                    Me.m_PresentationTable.Rows.Add(drNew)
                                End If
                                Me.ClearAcumulator()
                            ' Like "=" but printed regardless of Print_Row and followed by a
                            ' spacer row that has only empty labels, leaving its amount columns
                            ' DBNull.
                            Case "T" 'Resultado de la Suma total
                                Dim auxRow As Integer = 1
                                Dim drNew = Me.m_PresentationTable.NewRow
                                drNew("DISPLAYMEMBER") = IIf(Operation.Encabezado.Trim <> String.Empty, Operation.Encabezado.Trim, Operation.CNivelD.Trim)
                                drNew("VALUEMEMBER") = Operation.CNivelD.Trim
                                drNew("DEPTOMEMBER") = Operation.Departamento.Trim
                                'Aquí buscamos el valor
                                drNew("ANEXO") = Operation.Anexo.Trim
                                If Not drNew("ANEXO").ToString.Trim = String.Empty Then
                                    drNew("ANEXO_ICON") = "Anexo"
                                End If
                                Me.AddToAcumulator(Me.GetSaldoCuenta(Operation.CNivelD.Trim, Operation.Departamento.Trim, dsLocalVariables, dsLocalSummatories, dtSummatories))
                                Dim dtSaldoLocal100 As DataTable = Me.GetSaldoCuenta(Operation.C100.Trim, Operation.D100.Trim, dsLocalVariables, dsLocalSummatories, dtSummatories)
                                Me.WriteAmmountInRow(drNew, Me.m_Acumulator, dtSaldoLocal100)
                                If Operation.nVar > 0 Then
                                    Me.SaveInVariable(Me.m_Acumulator, Operation.nVar, dsLocalVariables)
                                End If
                                Me.ClearAcumulator()
                                Me.m_PresentationTable.Rows.Add(drNew)
                                drNew = Me.m_PresentationTable.NewRow
                                drNew("DISPLAYMEMBER") = ""
                                drNew("VALUEMEMBER") = ""
                                Me.m_PresentationTable.Rows.Add(drNew)
                            ' Computes a subtotal silently. The accumulator plus this balance is
                            ' stored in the variable and then cleared, with no row printed, so
                            ' later operations can reference the variable by name.
                            Case "S" 'Suma al acumulador y limpia
                                Dim auxRow As Integer = 1
                                Me.AddToAcumulator(Me.GetSaldoCuenta(Operation.CNivelD.Trim, Operation.Departamento.Trim, dsLocalVariables, dsLocalSummatories, dtSummatories))
                                Dim dtSaldoLocal100 As DataTable = Me.GetSaldoCuenta(Operation.C100.Trim, Operation.D100.Trim, dsLocalVariables, dsLocalSummatories, dtSummatories)
                                If Operation.nVar > 0 Then
                                    Me.SaveInVariable(Me.m_Acumulator, Operation.nVar, dsLocalVariables)
                                End If
                                Me.ClearAcumulator()
                        End Select
                    End If
                Next
            End If
        Catch ex As Exception
            Dim msg As String = "CLS_DashBoard.PopulatePresentationTable: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Sub

    ''' <summary>
    ''' Does nothing for a blank name or an empty accumulator, so an older snapshot under the same
    ''' name survives. The first save copies schema and rows into a new table named after the
    ''' variable. Later saves clear that table and import the current rows, keeping the same table
    ''' object in the DataSet.
    ''' </summary>
    Private Sub SaveInVariable(ByVal Saldo As DataTable, ByVal Variable As String, ByVal dsVariables As DataSet)
        Try
            If Variable.Trim <> String.Empty AndAlso Saldo IsNot Nothing AndAlso Saldo.Rows.Count > 0 Then
                Dim newTable As DataTable
                If Not dsVariables.Tables.Contains(Variable) Then
                    newTable = Saldo.Copy
                    newTable.TableName = Variable
                    dsVariables.Tables.Add(newTable)
                Else
                    dsVariables.Tables(Variable).Rows.Clear()
                    For Each nRow As DataRow In Saldo.Rows
                        dsVariables.Tables(Variable).ImportRow(nRow)
                    Next
                End If
            End If
        Catch ex As Exception
            Dim msg As String = "CLS_DashBoard.SaveInVariable: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a table shaped like the accumulator with at most one row. An empty account code
    ''' returns it with no rows, which the arithmetic helpers ignore and WriteAmmountInRow turns
    ''' into zeros. Otherwise a saved variable of that name takes precedence. Failing that, the
    ''' first stored-procedure row matching the account, plus the department when given, is copied
    ''' column by column.
    ''' </summary>
    Private Function GetSaldoCuenta(ByVal Cuentas As String, ByVal Departamento As String, ByVal dsVariables As DataSet, ByVal dsSaldosCalculados As DataSet, ByVal dtSummatories As DataTable) As DataTable
        Dim strFilter As String = ""
        Dim dt, dtReturn As DataTable
        Dim cuentaSplit() As String
        Dim sums() As DataRow
        dtReturn = Nothing
        Try
            Cuentas = LORVAVEX.EVRERA.Funciones.sqlEscape(Cuentas)
            Departamento = LORVAVEX.EVRERA.Funciones.sqlEscape(Departamento)
            'Recuperamos el total de las variables
            cuentaSplit = Split(Cuentas, "|")
            'Configuramos la tabla de retorno
            dt = Me.m_Acumulator.Clone
            'Se debe revisar si las cuentas a acumular vienen de una variable o tiene un calculo
            If Not Cuentas = String.Empty Then
                ' The DataSet's name indexer returns Nothing for an unknown table, which sends the
                ' lookup to the sums. Only the first row of the snapshot is used.
                If dsVariables.Tables(Cuentas) IsNot Nothing AndAlso dsVariables.Tables(Cuentas).Rows.Count > 0 Then
                    dt.ImportRow(dsVariables.Tables(Cuentas).Rows(0))
                    dtReturn = dt
                Else
                    ' The new row is added even when nothing matches, leaving its columns DBNull.
                    ' AddToAcumulator turns those into 0 when seeding; when adding to an existing
                    ' row, the failing sum is skipped and the column stays unchanged.
                    ' WriteAmmountInRow prints 0.
                    Dim newRow As DataRow = dt.NewRow
                    'Agregamos los renglones
                    ' Se cambió el select del cálculo y se obtiene desde la acumulación de datos
                    If Not dtSummatories Is Nothing Then
                        ' For account "4000" and department "10", the filter becomes CUENTA99 =
                        ' '4000' and DEPTO99 = '10'. With a blank department only the account is
                        ' matched, so several department rows may match and only the first is
                        ' taken.
                        sums = dtSummatories.Select("CUENTA99 = '" & Cuentas & "'" &
                            CStr(IIf(Not Departamento.Trim = "", " and DEPTO99 = '" & Departamento & "'", "")))
                        If sums.Length > 0 Then
                            For Each cItem As DataColumn In dtSummatories.Columns
                                If Not cItem.ColumnName.ToUpper.Trim = "CUENTA99" AndAlso Not cItem.ColumnName.ToUpper.Trim = "DEPTO99" Then
                                    Try
                                        ' Summary columns absent from the accumulator throw on
                                        ' assignment and are skipped by the empty Catch. DBNull
                                        ' values become 0.
                                        newRow(cItem.ColumnName.Trim) = IIf(Not IsDBNull(sums(0)(cItem.ColumnName.Trim)), sums(0)(cItem.ColumnName.Trim), 0)
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next
                        End If
                    End If
                    dt.Rows.Add(newRow)
                End If
            End If
            dtReturn = dt
        Catch ex As Exception
            Dim msg As String = "CLS_DashBoard.GetSaldoCuenta: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return dtReturn
    End Function

    ''' <summary>
    ''' Keeps the accumulator as a single row. The first call seeds that row from the operand,
    ''' turning DBNull into 0; later calls add column by column, so 100 plus 50 gives 150. A column
    ''' missing from the operand or holding DBNull makes that one addition fail, and the empty Catch
    ''' leaves the column unchanged. A Nothing or empty operand is ignored.
    ''' </summary>
    Private Sub AddToAcumulator(ByVal dtSaldos As DataTable)
        Dim newRow As DataRow
        Try
            If dtSaldos IsNot Nothing AndAlso dtSaldos.Rows.Count > 0 Then
                If Me.m_Acumulator IsNot Nothing Then
                    If Me.m_Acumulator.Rows.Count > 0 Then
                        For Each cItem As DataColumn In Me.m_Acumulator.Columns
                            Try
                                Me.m_Acumulator.Rows(0)(cItem.ColumnName.Trim) += dtSaldos.Rows(0)(cItem.ColumnName.Trim)

                            Catch ex As Exception
                            End Try
                        Next
                    Else
                        newRow = Me.m_Acumulator.NewRow
                        For Each cItem As DataColumn In Me.m_Acumulator.Columns
                            Try
                                newRow(cItem.ColumnName.Trim) = IIf(Not IsDBNull(dtSaldos.Rows(0)(cItem.ColumnName.Trim)), dtSaldos.Rows(0)(cItem.ColumnName.Trim), 0)
                            Catch ex As Exception
                            End Try
                        Next
                        Me.m_Acumulator.Rows.Add(newRow)
                    End If
                End If
            End If
        Catch ex As Exception
            Dim msg As String = "CLS_DashBoard.AddToAcumulator: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Subtraction on the same single row. An empty accumulator is seeded with the negated operand,
    ''' so a first "-" of 40 gives -40. Later calls subtract column by column, with failures skipped
    ''' per column.
    ''' </summary>
    Private Sub SubstractToAcumulator(ByVal dtSaldos As DataTable)
        Dim newRow As DataRow
        Try
            If dtSaldos IsNot Nothing AndAlso dtSaldos.Rows.Count > 0 Then
                If Me.m_Acumulator IsNot Nothing Then
                    If Me.m_Acumulator.Rows.Count > 0 Then
                        For Each cItem As DataColumn In Me.m_Acumulator.Columns
                            Try
                                Me.m_Acumulator.Rows(0)(cItem.ColumnName.Trim) -= dtSaldos.Rows(0)(cItem.ColumnName.Trim)
                            Catch ex As Exception
                            End Try
                        Next
                    Else
                        newRow = Me.m_Acumulator.NewRow
                        For Each cItem As DataColumn In Me.m_Acumulator.Columns
                            Try
                                newRow(cItem.ColumnName.Trim) = dtSaldos.Rows(0)(cItem.ColumnName.Trim) * -1
                            Catch ex As Exception
                            End Try
                        Next
                        Me.m_Acumulator.Rows.Add(newRow)
                    End If
                End If
            End If
        Catch ex As Exception
            Dim msg As String = "CLS_DashBoard.SubstractToAcumulator: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Only an existing row is multiplied. Seeding writes zeros, not the operand, and the operand
    ''' is ignored on that call.
    ''' </summary>
    Private Sub MultiplyToAcumulator(ByVal dtSaldos As DataTable)
        Dim newRow As DataRow
        Try
            If dtSaldos IsNot Nothing AndAlso dtSaldos.Rows.Count > 0 Then
                If Me.m_Acumulator IsNot Nothing Then
                    If Me.m_Acumulator.Rows.Count > 0 Then
                        For Each cItem As DataColumn In Me.m_Acumulator.Columns
                            Try
                                Me.m_Acumulator.Rows(0)(cItem.ColumnName.Trim) *= dtSaldos.Rows(0)(cItem.ColumnName.Trim)
                            Catch ex As Exception
                            End Try
                        Next
                    Else
                        newRow = Me.m_Acumulator.NewRow
                        For Each cItem As DataColumn In Me.m_Acumulator.Columns
                            Try
                                newRow(cItem.ColumnName.Trim) = 0
                            Catch ex As Exception
                            End Try
                        Next
                        Me.m_Acumulator.Rows.Add(newRow)
                    End If
                End If
            End If
        Catch ex As Exception
            Dim msg As String = "CLS_DashBoard.MultiplyToAcumulator: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

    ''' <summary>
    ''' A zero divisor writes 0 instead of dividing, so this path never leaves an infinity in the
    ''' accumulator. Seeding writes zeros and ignores the operand.
    ''' </summary>
    Private Sub DivideToAcumulator(ByVal dtSaldos As DataTable)
        Dim newRow As DataRow
        Try
            If dtSaldos IsNot Nothing AndAlso dtSaldos.Rows.Count > 0 Then
                If Me.m_Acumulator IsNot Nothing Then
                    If Me.m_Acumulator.Rows.Count > 0 Then
                        For Each cItem As DataColumn In Me.m_Acumulator.Columns
                            Try
                                If dtSaldos.Rows(0)(cItem.ColumnName.Trim) = 0 Then
                                    Me.m_Acumulator.Rows(0)(cItem.ColumnName.Trim) = 0
                                Else
                                    Me.m_Acumulator.Rows(0)(cItem.ColumnName.Trim) /= dtSaldos.Rows(0)(cItem.ColumnName.Trim)
                                End If
                            Catch ex As Exception
                            End Try
                        Next
                    Else
                        newRow = Me.m_Acumulator.NewRow
                        For Each cItem As DataColumn In Me.m_Acumulator.Columns
                            Try
                                newRow(cItem.ColumnName.Trim) = 0
                            Catch ex As Exception
                            End Try
                        Next
                        Me.m_Acumulator.Rows.Add(newRow)
                    End If
                End If
            End If
        Catch ex As Exception
            Dim msg As String = "CLS_DashBoard.DivideToAcumulator: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Arma el literal SQL de un valor de filtro
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal Value As String, ByVal IsText As Boolean) As String
        ' Builds a literal for the SQL text in DetailAccount and GetDrillDownTable. A non-text
        ' value passes through unquoted only when IsNumeric accepts it; otherwise it becomes NULL,
        ' and column = NULL matches no row under SQL comparison rules. Text has each single quote
        ' doubled and is wrapped in quotes, so it's becomes 'it''s'. Nothing becomes ''.
        If Not IsText Then
            If Value IsNot Nothing AndAlso IsNumeric(Value) Then
                Return Value
            End If
            Return "NULL"
        End If
        If Value Is Nothing Then
            Return "''"
        End If
        Return "'" & Value.Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Used for the "D" code. It writes one presentation row per matching record and adds each one
    ''' to the accumulator. It filters the workspace table on the leading level columns and the
    ''' first department column, with no grouping, so every matching record becomes its own row
    ''' rather than a sum.
    ''' </summary>
    Private Sub DetailAccount(ByVal Account As String, ByVal AccountDescription As String, ByVal Department As String, ByVal dtPorcentaje As DataTable, ByVal dsVariables As DataSet, ByVal dsSaldosCalculados As DataSet)
        Dim dt As DataTable = Nothing
        Dim dtCuentas As DataTable
        Dim dtIn As DataTable
        Dim nRow As DataRow
        Dim nColumn As DataColumn
        Dim cAccounts() As String
        Dim strFilter As String = ""
        Dim strColType As String = ""
        Dim strSql As String = ""
        Dim strDes As String = ""
        Dim sValAcum As String
        Dim i As Integer
        Dim dRow As DataRow

        Try
            ' An empty account code writes nothing and leaves the accumulator as it is.
            If Not Account.Trim = String.Empty Then
                'Recuperamos el total de las variables
                cAccounts = Split(Account, "|")
                'Configuramos la tabla de retorno
                dt = Me.m_Acumulator.Clone
                ' The workspace table's schema gives each column's .NET type, which decides below
                ' whether a segment is quoted.
                dtCuentas = DataLayer.Functions.getTableSchema(Me.WorkSpace.TableName)
                If Me.LevelColumns IsNot Nothing AndAlso Me.LevelColumns.Count > 0 Then
                    ' Only keys with no more segments than level columns are processed. Three
                    ' segments against two level columns write nothing.
                    If Me.LevelColumns.Count >= cAccounts.Length Then
                        If Me.LevelColumns.Count = cAccounts.Length Then
                            ' When the key fills every level and a variable of that exact name was
                            ' saved, the snapshot is printed once and the method returns without
                            ' changing the accumulator.
                            If dsVariables.Tables(Account) IsNot Nothing AndAlso dsVariables.Tables(Account).Rows.Count > 0 Then
                                dt.ImportRow(dsVariables.Tables(Account).Rows(0))
                                nRow = Me.m_PresentationTable.NewRow
                                nRow("DISPLAYMEMBER") = AccountDescription
                                nRow("VALUEMEMBER") = Account
                                nRow("DEPTOMEMBER") = Department
                                Me.WriteAmmountInRow(nRow, dt, dtPorcentaje)
                                Me.m_PresentationTable.Rows.Add(nRow)
                                Return
                            End If
                        End If
                        'Generación del filtro dependiendo si son alfanuméricas o numéricas y utilizando la totalidad de sus columnas de nivel
                        For i = 0 To cAccounts.Length - 1
                            ' Segment i is compared with level column i. The key "4000|A" against
                            ' a numeric first level and a text second level yields a condition
                            ' like Cuenta = 4000 AND Sub = 'A'.
                            nColumn = dtCuentas.Columns(Me.LevelColumns(i).ColumnName.Trim)
                            strColType = nColumn.DataType.ToString.Trim
                            If strColType = "System.String" Or strColType = "System.DateTime" Then
                                strFilter &= IIf(strFilter.Trim <> String.Empty, " AND " & Me.LevelColumns(i).ColumnName.Trim & " = " & SqlLiteral(cAccounts(i).Trim, True), Me.LevelColumns(i).ColumnName.Trim & " = " & SqlLiteral(cAccounts(i).Trim, True))
                            Else
                                strFilter &= IIf(strFilter.Trim <> String.Empty, " AND " & Me.LevelColumns(i).ColumnName.Trim & " = " & SqlLiteral(cAccounts(i).Trim, False), Me.LevelColumns(i).ColumnName.Trim & " = " & SqlLiteral(cAccounts(i).Trim, False))
                            End If
                        Next
                        'Agregamos el departamento
                        If Not Department.Trim = String.Empty Then
                            ' Only the first department column is used, and only when a department
                            ' was given.
                            If Me.DepartmentColumns IsNot Nothing AndAlso Me.DepartmentColumns.Count > 0 Then
                                nColumn = dtCuentas.Columns(Me.DepartmentColumns(0).ColumnName.Trim)
                                strColType = nColumn.DataType.ToString.Trim
                                If strColType = "System.String" Or strColType = "System.DateTime" Then
                                    strFilter &= IIf(strFilter.Trim <> String.Empty, " AND " & Me.DepartmentColumns(0).ColumnName.Trim & " = " & SqlLiteral(Department.Trim, True), Me.DepartmentColumns(0).ColumnName.Trim & " = " & SqlLiteral(Department.Trim, True))
                                Else
                                    strFilter &= IIf(strFilter.Trim <> String.Empty, " AND " & Me.DepartmentColumns(0).ColumnName.Trim & " = " & SqlLiteral(Department.Trim, False), Me.DepartmentColumns(0).ColumnName.Trim & " = " & SqlLiteral(Department.Trim, False))
                                End If
                            End If
                        End If
                        ' The display text comes from the last level column, followed by two
                        ' spaces and its description column when one is configured.
                        If Not Me.LevelColumns(Me.LevelColumns.Count - 1).DescriptionColumn.Trim = "" Then
                            strDes &= "RTRIM(CONVERT(nvarchar(100), " & Me.LevelColumns(Me.LevelColumns.Count - 1).ColumnName.Trim & ")) COLLATE DATABASE_DEFAULT + '  ' + RTRIM(CONVERT(nvarchar(100), " & Me.LevelColumns(Me.LevelColumns.Count - 1).DescriptionColumn.Trim & ")) COLLATE DATABASE_DEFAULT as AccountDescription"
                        Else
                            strDes &= Me.LevelColumns(Me.LevelColumns.Count - 1).ColumnName.Trim & " as AccountDescription"
                        End If
                        'Creación ValueMember
                        sValAcum = ""
                        ' Every level column is joined with "|" to form Account, the same key
                        ' format that GetDrillDownTable splits, so a printed detail row can be
                        ' drilled from.
                        For i = 0 To Me.LevelColumns.Count - 1
                            sValAcum = sValAcum & IIf(sValAcum.Trim = "", "RTRIM(CONVERT(nvarchar(100), " & Me.LevelColumns(i).ColumnName.Trim & ")) COLLATE DATABASE_DEFAULT", " + '|' + RTRIM(CONVERT(nvarchar(100), " & Me.LevelColumns(i).ColumnName.Trim & ")) COLLATE DATABASE_DEFAULT")
                        Next
                        If Not sValAcum.Trim = "" Then
                            strDes = strDes & ", " & sValAcum & " as Account"
                        End If
                        ' The data columns are selected by the accumulator's names, so those names
                        ' must exist in the workspace table.
                        For Each nColumn In dt.Columns
                            strDes &= IIf(strDes.Trim <> String.Empty, ", " & nColumn.ColumnName, nColumn.ColumnName)
                        Next
                        'Montamos la consulta

                        strSql = "select " & strDes &
                                    " from " & Me.WorkSpace.TableName &
                                    " where " & strFilter

                        dt = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(strSql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                            For Each dRow In dt.Rows
                                ' Each record is moved into a one-row clone of the accumulator
                                ' because WriteAmmountInRow and AddToAcumulator only read row 0.
                                dtIn = Me.m_Acumulator.Clone
                                dtIn.ImportRow(dRow)
                                nRow = Me.m_PresentationTable.NewRow
                                nRow("DISPLAYMEMBER") = dRow("accountdescription").ToString.Trim
                                nRow("VALUEMEMBER") = dRow("Account").ToString.Trim
                                nRow("DEPTOMEMBER") = Department
                                Me.WriteAmmountInRow(nRow, dtIn, dtPorcentaje)
                                Me.m_PresentationTable.Rows.Add(nRow)
                                Me.AddToAcumulator(dtIn)
                            Next
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Dim msg As String = "CLS_DashBoard.DetailAccount: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Clear removes the row but keeps the columns, so the next AddToAcumulator or
    ''' SubstractToAcumulator seeds a fresh row.
    ''' </summary>
    Private Sub ClearAcumulator()
        Try
            If Me.m_Acumulator IsNot Nothing Then
                Me.m_Acumulator.Clear()
            End If
        Catch ex As Exception
            Dim msg As String = "CLS_DashBoard.ClearAcumulator: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Escribe el valor de la tabla de observaciones en la fila de la tabla de presentación
    ''' </summary>
    Private Sub WriteAmmountInRow(ByVal nRow As DataRow, ByVal Saldo As DataTable, ByVal Porcentaje As DataTable)
        ' Walks the balance table's columns, which are the accumulator's data columns, so formula
        ' columns are left to their expressions. A DBNull or NaN amount is written as 0. The ratio
        ' column is 0 unless the base for the same column is numeric and non-zero. When a step for
        ' a column throws, the Catch sets that column and its ratio to 0.
        Try
            If Saldo IsNot Nothing AndAlso Saldo.Rows.Count > 0 AndAlso nRow IsNot Nothing Then
                For Each nColumn As DataColumn In Saldo.Columns
                    Try
                        nRow(nColumn.ColumnName.Trim) = IIf((Not IsDBNull(Saldo.Rows(0)(nColumn.ColumnName.Trim))) AndAlso (Not Double.IsNaN(Saldo.Rows(0)(nColumn.ColumnName.Trim))), Saldo.Rows(0)(nColumn.ColumnName.Trim), 0)
                        ' The ratio is a fraction, not a percentage: 250 over a base of 1000 writes 0.25.
                        If Not IsDBNull(Saldo.Rows(0)(nColumn.ColumnName.Trim)) AndAlso IsNumeric(Saldo.Rows(0)(nColumn.ColumnName.Trim)) AndAlso Porcentaje IsNot Nothing AndAlso Porcentaje.Rows.Count > 0 AndAlso (Not IsDBNull(Porcentaje.Rows(0)(nColumn.ColumnName.Trim))) AndAlso IsNumeric(Porcentaje.Rows(0)(nColumn.ColumnName.Trim)) AndAlso CDbl(Porcentaje.Rows(0)(nColumn.ColumnName.Trim)) <> 0 Then
                            nRow(nColumn.ColumnName.Trim & " %") = Saldo.Rows(0)(nColumn.ColumnName.Trim) / Porcentaje.Rows(0)(nColumn.ColumnName.Trim)
                        Else
                            nRow(nColumn.ColumnName.Trim & " %") = 0
                        End If
                    Catch ex As Exception
                        nRow(nColumn.ColumnName.Trim) = 0
                        nRow(nColumn.ColumnName.Trim & " %") = 0
                    End Try
                Next
            End If
        Catch ex As Exception
            Dim msg As String = "CLS_DashBoard.WriteAmmountInRow: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Retorna la tabla de presentación de DrillDown para una operación
    ''' </summary>
    ''' <param name="valAcum">ValueMember de la fila a mostrar el detalle para la operación</param>
    ''' <param name="Depto">Departamento correspondiente a la operación</param>
    ''' <param name="saldoTotal">Tabla acumulada de los saldos involucrados en la operación</param>
    ''' <param name="ColDesc">Descricpción que tiene el título de la fila que se esta ejecutando el DrillDown</param>
    ''' <returns>Retorna un DataTable en un object, en caso de que ya no se pueda hacer más DrillDown el resultado que regresará será una cifra: Nº Documento de la partida la cual se points para abrir un documento específico</returns>
    Public Function GetDrillDownTable(ByVal valAcum As String, ByVal Depto As String, ByVal saldoTotal As DataTable, ByVal ColDesc As String) As Object
        ' The result depends on how many segments valAcum has compared with the level columns.
        ' With fewer, the workspace table is filtered on those levels and grouped by the next one,
        ' giving a heading, one sorted row per group, a blank row and a TOTAL row. With an equal
        ' count, a positive document number is returned as an Integer when DetailsBookId and
        ' DocumentIdColumnName allow it, otherwise Nothing. With more segments, Nothing is
        ' returned. GetInitialPresentation must have run, because its layouts are cloned here.
        Dim strFilter As String = ""
        Dim Groups As String = ""
        Dim cColCount As Integer
        Dim dtReturn As Object = Nothing
        Dim cuentaSplit() As String
        Dim ColType As String = ""
        Dim strSql As String = ""
        Dim strGDes = ""
        Dim strNT = ""
        Dim dt As DataTable
        Dim ValDescription = ""
        Dim DescriptionColumn = ""
        Dim strTotalClause As String = ""
        Try
            ' An empty key returns Nothing without touching the database.
            If Not valAcum.Trim = String.Empty Then
                'Recuperamos el total de las variables
                dt = DataLayer.Functions.getTableSchema(Me.WorkSpace.TableName)
                cuentaSplit = Split(valAcum, "|")
                'Creamos el String del Filtro
                If cuentaSplit.Length > 0 AndAlso Me.LevelColumns.Count > 0 AndAlso cuentaSplit.Length < Me.LevelColumns.Count Then
                    ' After this For loop, cColCount equals the segment count, which is the index
                    ' of the next level used below. For key "4000" it ends at 1, so the drill
                    ' groups by the second level column.
                    For cColCount = 0 To cuentaSplit.Length - 1
                        Groups &= Me.LevelColumns(cColCount).ColumnName.Trim & ","
                        strNT &= "RTRIM(CONVERT(nvarchar(100), " & Me.LevelColumns(cColCount).ColumnName.Trim & ")) COLLATE DATABASE_DEFAULT + '|' + "
                        ColType = dt.Columns(Me.LevelColumns(cColCount).ColumnName.Trim).DataType.ToString.Trim
                        If ColType = "System.String" Or ColType = "System.DateTime" Then
                            strFilter &= Me.LevelColumns(cColCount).ColumnName.Trim & " = " & SqlLiteral(cuentaSplit(cColCount), True) & " AND "
                        Else
                            strFilter &= Me.LevelColumns(cColCount).ColumnName.Trim & " = " & SqlLiteral(cuentaSplit(cColCount), False) & " AND "
                        End If
                    Next
                    ' Removes the trailing " AND " (five characters), so "A = 1 AND B = 'x' AND "
                    ' becomes "A = 1 AND B = 'x'".
                    strFilter = Mid(strFilter, 1, strFilter.Length - 5)
                Else
                    If cuentaSplit.Length = Me.LevelColumns.Count Then
                        'Revisamos si es posible identificar el documento para en última instancia proporcionar el link al detalle de ese documento

                        If DetailsBookId > 0 AndAlso Not String.IsNullOrEmpty(DocumentIdColumnName) Then
                            ' The document column is looked up case-insensitively in the schema.
                            ' When it is absent, the result is Nothing.
                            Dim ColExists As Boolean = False
                            For Each nColumn As DataColumn In dt.Columns
                                If nColumn.ColumnName.Trim.ToUpper = DocumentIdColumnName.Trim.ToUpper Then
                                    ColExists = True
                                    Exit For
                                End If
                            Next
                            If ColExists = False Then
                                dtReturn = Nothing
                                Exit Try
                            End If
                            'Lo primero es obtener el documento que satisface al conjunto final de documentos
                            'Creamos el String del Filtro
                            For cColCount = 0 To cuentaSplit.Length - 1
                                Groups &= Me.LevelColumns(cColCount).ColumnName.Trim & ","
                                strNT &= "RTRIM(CONVERT(nvarchar(100), " & Me.LevelColumns(cColCount).ColumnName.Trim & ")) COLLATE DATABASE_DEFAULT + '|' + "
                                ColType = dt.Columns(Me.LevelColumns(cColCount).ColumnName.Trim).DataType.ToString.Trim
                                If ColType = "System.String" Or ColType = "System.DateTime" Then
                                    strFilter &= Me.LevelColumns(cColCount).ColumnName.Trim & " = " & SqlLiteral(cuentaSplit(cColCount), True) & " AND "
                                Else
                                    strFilter &= Me.LevelColumns(cColCount).ColumnName.Trim & " = " & SqlLiteral(cuentaSplit(cColCount), False) & " AND "
                                End If
                            Next
                            strFilter = Mid(strFilter, 1, strFilter.Length - 5)
                            Dim sqlDocID As String = "SELECT " & DocumentIdColumnName.Trim & " FROM " & Me.WorkSpace.TableName & " WHERE " & strFilter
                            Dim dtDocId As DataTable = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sqlDocID, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                            ' Only the first returned row is checked, and only a numeric value
                            ' above 0 is returned. Otherwise the flow ends with Nothing.
                            If dtDocId.Rows.Count > 0 AndAlso Not IsDBNull(dtDocId.Rows(0)(DocumentIdColumnName.Trim)) AndAlso IsNumeric(dtDocId.Rows(0)(DocumentIdColumnName.Trim).ToString.Trim) AndAlso CInt(dtDocId.Rows(0)(DocumentIdColumnName.Trim)) > 0 Then
                                dtReturn = CInt(dtDocId.Rows(0)(DocumentIdColumnName.Trim))
                                Exit Try
                            End If
                        End If
                    End If
                    Exit Try
                End If

                'Operaciones sobre la adición
                If cColCount <= Me.LevelColumns.Count - 1 Then

                    ' VALUEMEMBER extends the current key with the next level, so "4000|" plus 01
                    ' gives "4000|01", ready to be passed back in as valAcum.
                    strNT &= "RTRIM(CONVERT(nvarchar(100), " & Me.LevelColumns(cColCount).ColumnName.Trim & ")) COLLATE DATABASE_DEFAULT AS VALUEMEMBER"
                    Groups &= Me.LevelColumns(cColCount).ColumnName.Trim
                    ValDescription = Me.LevelColumns(cColCount).ColumnName.Trim
                    DescriptionColumn = Me.LevelColumns(cColCount).DescriptionColumn.Trim
                    If DescriptionColumn <> "" Then
                        ' DISPLAYMEMBER joins the level code and its description with two spaces.
                        ' The description column is added to GROUP BY because it is selected
                        ' without aggregation.
                        strGDes &= "RTRIM(CONVERT(nvarchar(100), " & ValDescription & ")) COLLATE DATABASE_DEFAULT + '  ' + RTRIM(CONVERT(nvarchar(100), " & DescriptionColumn & ")) COLLATE DATABASE_DEFAULT AS DISPLAYMEMBER, "
                        Groups &= ", " & DescriptionColumn
                    Else
                        strGDes &= "RTRIM(CONVERT(nvarchar(100), " & ValDescription & ")) AS DISPLAYMEMBER, "
                    End If
                Else

                    Exit Try
                End If
                ' The department condition is appended after the trailing AND was removed, and it
                ' uses the first department column only.
                If Not Depto = String.Empty Then
                    If Me.DepartmentColumns IsNot Nothing AndAlso Me.DepartmentColumns.Count > 0 Then
                        ColType = dt.Columns(Me.DepartmentColumns(0).ColumnName.Trim).DataType.ToString.Trim
                        If ColType = "System.String" Or ColType = "System.DateTime" Then
                            strFilter &= " AND " & Me.DepartmentColumns(0).ColumnName.Trim & " = " & SqlLiteral(Depto, True)
                        Else
                            strFilter &= " AND " & Me.DepartmentColumns(0).ColumnName.Trim & " = " & SqlLiteral(Depto, False)
                        End If
                    End If
                End If
                ' Each data column is summed under its own name, so group rows can later be copied
                ' into accumulator-shaped tables by name.
                If Me.DataColumns IsNot Nothing AndAlso Me.DataColumns.Count > 0 Then
                    For cColCount = 0 To Me.DataColumns.Count - 1
                        strTotalClause &= ", SUM(" & Me.DataColumns(cColCount).ColumnName.Trim & ") AS " & Me.DataColumns(cColCount).ColumnName.Trim
                    Next
                End If
                'Hacemos el select del DrillDown (cuando se lanza el DrillDown al final se hace un GroupBy)
                strSql = "SELECT " & strGDes & strNT & strTotalClause & " FROM " & Me.WorkSpace.TableName & " WHERE (" & strFilter & ") GROUP BY " & Groups

                ' For key "4000" this runs a statement shaped like SELECT display, value,
                ' SUM(Saldo) AS Saldo FROM table WHERE (Cuenta = 4000) GROUP BY Sub, with one SUM
                ' per data column.
                dt = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(strSql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                If dt.Rows.Count > 0 Then
                    'Lanzamos la consulta, si el resultado es una sola fila
                    If dt.Rows.Count = 1 Then
                        ' A single group with an empty description is skipped over. If any
                        ' accumulator column holds a non-zero amount, the method recurses one
                        ' level deeper with that row as the new total and its VALUEMEMBER as the
                        ' key. The check converts to Integer, which rounds, so an amount of 0.4
                        ' counts as zero. If every amount rounds to zero, that lone row is shown.
                        Dim drVer As DataRow = dt.Rows(0)
                        If drVer.Item("DISPLAYMEMBER").ToString.Trim = String.Empty Then
                            Dim cvDrill As DataTable
                            Dim drDrill As DataRow
                            For Each column As DataColumn In m_Acumulator.Columns
                                If Not IsDBNull(drVer.Item(column.ColumnName.Trim)) AndAlso IsNumeric(drVer.Item(column.ColumnName.Trim)) Then
                                    If CType(drVer(column.ColumnName.Trim), Integer) <> 0 Then
                                        cvDrill = Me.Acumulator.Clone
                                        drDrill = cvDrill.NewRow
                                        For Each columnDr As DataColumn In cvDrill.Columns
                                            drDrill(columnDr.ColumnName.Trim) = drVer(columnDr.ColumnName.Trim)
                                        Next
                                        cvDrill.Rows.Add(drDrill)
                                        ' Whatever the deeper call returns, whether a table, a
                                        ' document number or Nothing, is passed up unchanged.
                                        dtReturn = GetDrillDownTable(drVer("ValueMember").ToString.Trim, Depto, cvDrill, drVer("DisplayMember").ToString.Trim)
                                        Exit Try
                                    End If
                                End If
                            Next

                        End If
                    End If

                    ' The drill table copies the presentation table's columns, so amounts and
                    ' ratio columns line up with the main view. The first row repeats ColDesc as a
                    ' heading.
                    Dim dtFinal As DataTable = Me.m_PresentationTable.Clone
                    Dim drTable As DataRow
                    Dim temAcum As DataTable
                    Dim drTemp As DataRow
                    Dim xRows As DataRow()
                    drTable = dtFinal.NewRow
                    drTable("DISPLAYMEMBER") = ColDesc.Trim
                    drTable("VALUEMEMBER") = ColDesc.Trim
                    drTable("DEPTOMEMBER") = Depto.Trim
                    dtFinal.Rows.Add(drTable)
                    drTable = dtFinal.NewRow
                    temAcum = Me.m_Acumulator.Clone
                    'Desciende un nivel y genera una extracción de la consulta
                    xRows = dt.Select("", "DISPLAYMEMBER")
                    ' Groups are sorted by DISPLAYMEMBER, indented three spaces, and blank
                    ' descriptions show as "   ...". Each group's sums are copied into a one-row
                    ' accumulator clone so WriteAmmountInRow can compute its share of saldoTotal.
                    ' A group of 300 under a total of 1200 gets 0.25 in its ratio column.
                    For xCounter As Integer = 0 To xRows.Length - 1
                        temAcum.Clear()
                        drTable = dtFinal.NewRow
                        drTable("DISPLAYMEMBER") = IIf(xRows(xCounter)("DISPLAYMEMBER").ToString.Trim <> String.Empty, "   " & xRows(xCounter)("DISPLAYMEMBER").ToString.Trim, "   ...")
                        drTable("VALUEMEMBER") = xRows(xCounter)("VALUEMEMBER").ToString.Trim
                        drTable("DEPTOMEMBER") = Depto.Trim
                        drTemp = temAcum.NewRow
                        For Each nColuymn As DataColumn In temAcum.Columns
                            Try
                                drTemp(nColuymn.ColumnName) = xRows(xCounter)(nColuymn.ColumnName)
                            Catch ex As Exception
                            End Try
                        Next
                        temAcum.Rows.Add(drTemp)
                        WriteAmmountInRow(drTable, temAcum, saldoTotal)
                        dtFinal.Rows.Add(drTable)
                    Next
                    ' A blank separator row precedes the total, and its amount columns stay
                    ' DBNull.
                    drTable = dtFinal.NewRow
                    drTable("DISPLAYMEMBER") = ""
                    drTable("VALUEMEMBER") = ""
                    drTable("DEPTOMEMBER") = ""
                    dtFinal.Rows.Add(drTable)
                    drTable = dtFinal.NewRow
                    drTable("DISPLAYMEMBER") = "TOTAL " & ColDesc.Trim
                    drTable("VALUEMEMBER") = valAcum
                    drTable("DEPTOMEMBER") = Depto
                    ' The TOTAL row divides saldoTotal by itself, so each ratio is 1 where the
                    ' total is non-zero and 0 where it is zero.
                    WriteAmmountInRow(drTable, saldoTotal, saldoTotal)

                    dtFinal.Rows.Add(drTable)

                    dtReturn = dtFinal
                End If
            End If
        Catch ex As Exception
            Dim msg As String = "CLS_DashBoard.GetDrillDownTable: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return dtReturn
    End Function

    ''' <summary>
    ''' Descarga o prepara la carga de archivo Excel que es la plantilla de formato en el diseño del Excel
    ''' </summary>
    ''' <returns>Retorna la ruta del archivo que puede ser el attach o el de la propia ruta del Excel</returns>
    Public Function DownloadFormattedExcelFile() As String
        ' Chooses the template path in three ways. With a configured path that is published, the
        ' attachment stored for this record is downloaded into the application's XLS\DASHBOARDS
        ' folder, which is created when missing; the configured path is the fallback when no
        ' attachment exists. With a configured path that is not published, that path is returned
        ' as is. Without a configured path, any attachment is downloaded into the user's own
        ' DASHBOARDS\XLS folder, and an empty string is returned when there is none.
        Dim sPath As String = ""
        Dim PublishPath As String = System.Windows.Forms.Application.StartupPath & "\XLS\DASHBOARDS\"
        Try
            Dim Info As FileInfo
            If Not String.IsNullOrEmpty(FormattedXlsFullPath) Then
                Info = New FileInfo(FormattedXlsFullPath)
                If FormattedXlsIsPublished Then
                    'Obtener en el equipo local la version actual que se encuentra en la bd
                    Dim lObjBL_Attachs As CLS_FileAttach = New CLS_FileAttach
                    ' The attachment is looked up by the "EFCONF20" key and this record's Id, and
                    ' it is downloaded only when the result carries a positive Id.
                    Dim FileAttach As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo = lObjBL_Attachs.GetFileAttach("EFCONF20", Id, False)
                    If FileAttach.Id > 0 Then
                        If Not System.IO.Directory.Exists(PublishPath) Then
                            System.IO.Directory.CreateDirectory(PublishPath)
                        End If
                        sPath = lObjBL_Attachs.DownloadFileData(FileAttach, PublishPath)
                    Else
                        sPath = FormattedXlsFullPath
                    End If
                Else
                    sPath = FormattedXlsFullPath
                End If

            Else
                PublishPath = System.Windows.Forms.Application.StartupPath & "\USERS\" & PROCNASA.GLOBAL.gUsuario.Login & "\DASHBOARDS\XLS\"
                Dim lObjBL_Attachs As CLS_FileAttach = New CLS_FileAttach
                Dim FileAttach As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo = lObjBL_Attachs.GetFileAttach("EFCONF20", Id, False)
                If FileAttach.Id > 0 Then
                    sPath = lObjBL_Attachs.DownloadFileData(FileAttach, PublishPath)
                End If
            End If
        Catch ex As Exception
            Dim msg As String = "CLS_DashBoard.DownloadFormattedExcelFile: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return sPath
    End Function

    ''' <summary>
    ''' Lists the id, name and type code of every record with status "A", ordered by type code and
    ''' then by name.
    ''' </summary>
    Public Function GetSimpleHelpTable() As DataTable
        Try
            Dim SQL As String = "SELECT ID, NOMBRE20, FORREP20 FROM dbEFCONF20 WHERE ESTATUS = 'A' ORDER BY FORREP20, NOMBRE20;"
            Return PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(SQL, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
        Catch ex As Exception
            Dim Msg As String = String.Format("CLS_Dashboard.GetSimpleHelpTable: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

#End Region

#Region "Excel Exportation Methods"

    Public Shared Function ExportDashBoardPresentation2Excel(ByVal dt As DataTable, ByVal FileName As String) As Integer

        Try

            ' A Nothing or empty table, or a blank file name, writes nothing.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 AndAlso FileName IsNot Nothing AndAlso FileName.Trim <> "" Then

                Dim libPath As String = PROCNASA.Funciones.mod_path_(System.Windows.Forms.Application.StartupPath & "\USERS\" & PROCNASA.GLOBAL.gUsuario.Login & "\DASHBOARDS\XLS\")
                If Not Directory.Exists(libPath) Then
                    Directory.CreateDirectory(libPath)
                End If
                ' The same table is saved twice: into the user's own folder, and into the shared
                ' XLS\DASHBOARDS folder from which DownloadFormattedExcelFile reads published
                ' templates. Each folder is created first when missing.
                PROCNASA.BusinessLayer.CLS_Excel.Save2ExcelFile(dt, libPath, FileName)
                'Exportamos al directorio utilizado para el Excel formateado
                libPath = PROCNASA.Funciones.mod_path_(System.Windows.Forms.Application.StartupPath & "\XLS\DASHBOARDS\")
                If Not Directory.Exists(libPath) Then
                    Directory.CreateDirectory(libPath)
                End If
                PROCNASA.BusinessLayer.CLS_Excel.Save2ExcelFile(dt, libPath, FileName)
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_DashBoard.ExportDashBoardPresentation2Excel: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw ex
        End Try

    End Function

    Private Shared Sub PrismaCompanyExcelSheet(ByVal DashBoardPresentation As DataTable)
        Dim dtCompany As DataTable
        Dim drTable As DataRow

        Try
            If DashBoardPresentation IsNot Nothing Then
                dtCompany = DashBoardPresentation.Clone
                drTable = dtCompany.NewRow
                dtCompany.Rows.Add(drTable)
            End If
        Catch ex As Exception
            Dim msg As String
            msg = "CLS_DashBoard.PrismaCompanyExcelSheet: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

#End Region


#Region "EFCONF20"

    ''' <summary>
    ''' Searches by example. Each property of the probe is compared with a freshly constructed
    ''' instance and copied into the data-layer filter only when it differs, so default values
    ''' cannot be searched for: a probe with Status Active adds no status condition, and MenuType
    ''' Menu adds no type condition. Strings are compared trimmed and case-insensitively. Each match
    ''' is wrapped through LoadObject. Nothing, not an empty list, is returned when the probe is
    ''' Nothing or nothing matches.
    ''' </summary>
    Public Shared Function FindBy(ByVal DashBoard As CLS_DashBoard) As List(Of CLS_DashBoard)
        Dim dtReturn As List(Of CLS_DashBoard) = Nothing

        Try
            If DashBoard IsNot Nothing Then
                Dim BuildDashBoard As New CLS_DashBoard
                Dim FilterDashBoard As New DataLayer.CLS_EFCONF20
                With DashBoard
                    'mutables
                    If Not .ConfigurationTable.Trim.ToUpper = BuildDashBoard.ConfigurationTable.Trim.ToUpper Then
                        FilterDashBoard.NomRep20 = .ConfigurationTable
                    End If

                    If Not .DetailsBookId = BuildDashBoard.DetailsBookId Then
                        FilterDashBoard.BloqDet20 = .DetailsBookId
                    End If

                    If Not .DetailViewId = BuildDashBoard.DetailViewId Then
                        FilterDashBoard.VistaDet20 = .DetailViewId
                    End If

                    If Not .DocumentIdColumnName.Trim.ToUpper = BuildDashBoard.DocumentIdColumnName.Trim.ToUpper Then
                        FilterDashBoard.ColNumDoc20 = .DocumentIdColumnName
                    End If

                    If Not .ExcelPath.Trim.ToUpper = BuildDashBoard.ExcelPath.Trim.ToUpper Then
                        FilterDashBoard.RutaXls20 = .ExcelPath
                    End If

                    If Not .FormattedXlsFullPath.Trim.ToUpper = BuildDashBoard.FormattedXlsFullPath.Trim.ToUpper Then
                        FilterDashBoard.XlsFormateado20 = .FormattedXlsFullPath
                    End If

                    If Not .Id = BuildDashBoard.Id Then
                        FilterDashBoard.Id = .Id
                    End If

                    If Not .Name.Trim.ToUpper = BuildDashBoard.Name.Trim.ToUpper Then
                        FilterDashBoard.Nombre20 = .Name
                    End If
                    'Inmutable
                    If Not .ParentId = BuildDashBoard.ParentId Then
                        FilterDashBoard.Menu20 = .ParentId
                    End If

                    If Not .StoredProcedureName.Trim.ToUpper = BuildDashBoard.StoredProcedureName.Trim.ToUpper Then
                        FilterDashBoard.Procedure20 = .StoredProcedureName
                    End If

                    If Not .WorkSpaceId = BuildDashBoard.WorkSpaceId Then
                        FilterDashBoard.Cvebloq20 = .WorkSpaceId
                    End If

                    If Not .MenuType = BuildDashBoard.MenuType Then
                        ' Charts shares DashBoard's value, so both are written as "R".
                        FilterDashBoard.ForRep20 = CType(IIf(.MenuType = eMenuType.Menu, "M", "R"), String)
                    End If

                    If Not .Status = BuildDashBoard.Status Then
                        FilterDashBoard.Estatus = CType(IIf(.Status = eStatus.Active, "A", "D"), String)
                    End If
                End With

                Dim DashBoardFind As List(Of DataLayer.CLS_EFCONF20) = DataLayer.CLS_EFCONF20.FindBy(FilterDashBoard)

                If DashBoardFind IsNot Nothing AndAlso DashBoardFind.Count > 0 Then
                    Dim DashBoardList As New List(Of CLS_DashBoard)
                    For Each DataDashBoard As DataLayer.CLS_EFCONF20 In DashBoardFind
                        If DataDashBoard IsNot Nothing Then
                            DashBoardList.Add(New CLS_DashBoard(DataDashBoard))
                        End If
                    Next
                    dtReturn = DashBoardList
                End If
            End If
        Catch ex As Exception
            Dim msg As String = "CLS_DashBoard.FindBy: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

        Return dtReturn
    End Function

#End Region


End Class
End Namespace
