' Reads and writes employee records stored in the book named by BookName. The three lookups share
' one path: CLS_MAESTRA resolves the book's header table, a SELECT is built from it and run
' through SqlHelper.ExecuteDatatable, and the first returned row goes to the DataRow overload of
' GetEmployee, which maps the columns onto a CLS_EmployeeInfo. Insert and Update go the other way.
' They flatten an employee into a list of column/value/type triples and pass it to
' Functions.InsertinBook or Functions.UpdateinBook. Every method uses the shared ConnectionString,
' which is seeded from global configuration at construction. Failures are written to the console
' and rethrown as a new Exception whose message is prefixed with the class and method name.
Imports System.Windows.Forms
Imports Oracle.ManagedDataAccess.Client
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks

Namespace eBOOK.DataLayer.DefaultBooks

    ''' <summary>
    ''' The only per-instance state is ConnectionString. Each call builds its own CLS_MAESTRA, so
    ''' the header table name is looked up again on every read and on every EmployeeExists call.
    ''' </summary>
    Public Class CLS_EmployeeDAL

        ''' <summary>
        ''' Logical book key used by GetHeaderTableName, InsertinBook and UpdateinBook alike.
        ''' Changing it redirects every read and write in this class at once.
        ''' </summary>
        Public Const BookName As String = "eEmployee"

        ''' <summary>
        ''' Shared by every method and passed to each helper. If the global config is missing or its
        ''' connection string is empty, this stays Nothing after construction, and the caller must
        ''' set it before using any method.
        ''' </summary>
        Public Property ConnectionString As String

        ''' <summary>
        ''' Copies the system connection string only when the config object exists and the string is
        ''' non-empty. Otherwise the property keeps its default so a caller can assign it
        ''' afterwards.
        ''' </summary>
        Public Sub New()
            If Global.LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing Then
                If Not String.IsNullOrEmpty(Global.LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) Then
                    ConnectionString = Global.LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
                End If
            End If
        End Sub

        ''' <summary>
        ''' Looks up one employee by document number. Returns Nothing when no row matches, and also
        ''' when the header table cannot be resolved (after showing a message). Any failure is
        ''' rethrown with the method prefix.
        ''' </summary>
        Public Function GetEmployee(Id As Long) As CLS_EmployeeInfo

            Dim returnValue As CLS_EmployeeInfo = Nothing

            Try

                Dim BookObj As CLS_MAESTRA = New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim HeaderTableName As String = BookObj.GetHeaderTableName(BookName)

                ' When no header table name comes back, the method shows a message box and returns
                ' Nothing instead of throwing. That needs an interactive desktop session and
                ' blocks the calling thread until the box is dismissed.
                If (Not String.IsNullOrEmpty(HeaderTableName)) Then '--->Si tenemos tabla de encabezado continuemos

                    ' Id is a Long, so it is formatted as a bare number with no quoting; Id 42
                    ' gives "... where num_doc = 42". Unlike the text lookups below, there is no
                    ' num_doc > 0 filter, so a zero or negative Id can still match a row.
                    Dim query As String = String.Format("select * from {0} where num_doc = {1}", HeaderTableName, Id)
                    Dim DTEmployeeData As DataTable = Global.LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(query, ConnectionString)
                    ' Only the first row is used. If several rows share the key, which one is
                    ' returned depends on the order the database hands them back.
                    If Not DTEmployeeData Is Nothing AndAlso DTEmployeeData.Rows.Count > 0 Then
                        ' Delegates the column mapping to the DataRow overload, so all lookups
                        ' build the employee the same way.
                        returnValue = GetEmployee(DTEmployeeData.Rows(0))
                    End If

                Else
                    MessageBox.Show(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If

            Catch ex As Exception
                ' The caller receives a new Exception carrying only this prefixed text. The
                ' original exception is not attached as InnerException.
                Dim ErrMsg As String = String.Format("CLS_EmployeeDAL.GetEmployee: {0}", ex.Message)
                Console.WriteLine(ErrMsg)
                Throw New Exception(ErrMsg)
            End Try

            Return returnValue

        End Function

        ''' <summary>
        ''' Exact text match on the RFC column, restricted to rows with num_doc &gt; 0. Otherwise it
        ''' follows the same path as the Id overload: header table, query, first row, mapping.
        ''' </summary>
        Public Function GetEmployee(RFC As String) As CLS_EmployeeInfo

            Dim returnValue As CLS_EmployeeInfo = Nothing

            Try

                Dim BookObj As CLS_MAESTRA = New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim HeaderTableName As String = BookObj.GetHeaderTableName(BookName)

                If (Not String.IsNullOrEmpty(HeaderTableName)) Then '--->Si tenemos tabla de encabezado continuemos

                    ' A Nothing RFC becomes an empty string, and each single quote is doubled
                    ' before the value is placed inside quotes. An input of O'X becomes 'O''X' in
                    ' the SQL text. The column name goes in as a format argument, not as a
                    ' parameter.
                    Dim query As String = String.Format("select * from {0} where {1} = '{2}' and num_doc > 0", HeaderTableName, "RFC", If(RFC, String.Empty).Replace("'", "''"))
                    Dim DTEmployeeData As DataTable = Global.LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(query, ConnectionString)
                    If Not DTEmployeeData Is Nothing AndAlso DTEmployeeData.Rows.Count > 0 Then
                        returnValue = GetEmployee(DTEmployeeData.Rows(0))
                    End If

                Else
                    MessageBox.Show(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If

            Catch ex As Exception
                ' Uses the same message prefix as the Id overload, so console output does not show
                ' which overload failed.
                Dim ErrMsg As String = String.Format("CLS_EmployeeDAL.GetEmployee: {0}", ex.Message)
                Console.WriteLine(ErrMsg)
                Throw New Exception(ErrMsg)
            End Try

            Return returnValue

        End Function

        ''' <summary>
        ''' Same flow as the RFC lookup, but matches the NumEmpleado column as text. Leading zeros
        ''' or spaces in the argument therefore matter: "007" does not match "7".
        ''' </summary>
        Public Function GetEmployeeByNumEmpleado(NumEmpleado As String) As CLS_EmployeeInfo

            Dim returnValue As CLS_EmployeeInfo = Nothing

            Try

                Dim BookObj As CLS_MAESTRA = New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim HeaderTableName As String = BookObj.GetHeaderTableName(BookName)

                If (Not String.IsNullOrEmpty(HeaderTableName)) Then '--->Si tenemos tabla de encabezado continuemos

                    ' Quote doubling and the Nothing-to-empty rule are the same as in the RFC
                    ' lookup. The num_doc > 0 filter again excludes non-positive document numbers.
                    Dim query As String = String.Format("select * from {0} where {1} = '{2}' and num_doc > 0", HeaderTableName, "NumEmpleado", If(NumEmpleado, String.Empty).Replace("'", "''"))
                    Dim DTEmployeeData As DataTable = Global.LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(query, ConnectionString)
                    If Not DTEmployeeData Is Nothing AndAlso DTEmployeeData.Rows.Count > 0 Then
                        returnValue = GetEmployee(DTEmployeeData.Rows(0))
                    End If

                Else
                    MessageBox.Show(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If

            Catch ex As Exception
                ' The prefix reads GetEmployee, not GetEmployeeByNumEmpleado, so log lines from
                ' this method look like those of the GetEmployee overloads.
                Dim ErrMsg As String = String.Format("CLS_EmployeeDAL.GetEmployee: {0}", ex.Message)
                Console.WriteLine(ErrMsg)
                Throw New Exception(ErrMsg)
            End Try

            Return returnValue

        End Function

        ''' <summary>
        ''' Maps one header-table row onto a new CLS_EmployeeInfo. It either returns a filled object
        ''' or throws; it never returns Nothing. Every column read below must exist in the row, or
        ''' the indexer throws and the error is rewrapped.
        ''' </summary>
        Public Function GetEmployee(Row As DataRow) As CLS_EmployeeInfo

            Dim returnValue As CLS_EmployeeInfo = Nothing

            Try

                If Not Row Is Nothing Then

                    Dim LocEmployee As CLS_EmployeeInfo = New CLS_EmployeeInfo
                    With LocEmployee

                        ' num_doc is converted straight to Integer with no DBNull check. A null
                        ' value, or a number outside the Integer range, throws and ends the whole
                        ' mapping.
                        .Id = CType(Row("num_doc"), Integer)
                        ' The usual pattern below is: a DBNull text column becomes String.Empty,
                        ' and otherwise the value is converted with CType, so a column holding
                        ' something not convertible to String throws.
                        If Not IsDBNull(Row("RFC")) Then
                            .RFC = CType(Row("RFC"), String)
                        Else
                            .RFC = String.Empty
                        End If
                        ' DBNull.ToString yields an empty string, so a null here also ends up as
                        ' "". These ToString.Trim fields (RazonSocial, RFCEmpresa,
                        ' RegistroPatronal, MetodoDePago) are trimmed, while the CType fields keep
                        ' any surrounding spaces.
                        .RazonSocial = Row("RazonSocial").ToString.Trim
                        If Not IsDBNull(Row("Nombre")) Then
                            .Nombre = CType(Row("Nombre"), String)
                        Else
                            .Nombre = String.Empty
                        End If
                        .RFCEmpresa = Row("RFCEmpresa").ToString.Trim
                        .RegistroPatronal = Row("RegistroPatronal").ToString.Trim
                        If Not IsDBNull(Row("Curp")) Then
                            .Curp = CType(Row("Curp"), String)
                        Else
                            .Curp = String.Empty
                        End If
                        If Not IsDBNull(Row("NumEmpleado")) Then
                            .NumEmpleado = CType(Row("NumEmpleado"), String)
                        Else
                            .NumEmpleado = String.Empty
                        End If
                        If Not IsDBNull(Row("NumSeguridadSocial")) Then
                            .NumSeguridadSocial = CType(Row("NumSeguridadSocial"), String)
                        Else
                            .NumSeguridadSocial = String.Empty
                        End If
                        If Not IsDBNull(Row("Departamento")) Then
                            .Departamento = CType(Row("Departamento"), String)
                        Else
                            .Departamento = String.Empty
                        End If
                        If Not IsDBNull(Row("Puesto")) Then
                            .Puesto = CType(Row("Puesto"), String)
                        Else
                            .Puesto = String.Empty
                        End If
                        If Not IsDBNull(Row("RiesgoPuesto")) Then
                            .RiesgoPuesto = CType(Row("RiesgoPuesto"), String)
                        Else
                            .RiesgoPuesto = String.Empty
                        End If
                        If Not IsDBNull(Row("TipoRegimen")) Then
                            .TipoRegimen = CType(Row("TipoRegimen"), String)
                        Else
                            .TipoRegimen = String.Empty
                        End If
                        If Not IsDBNull(Row("TipoContrato")) Then
                            .TipoContrato = CType(Row("TipoContrato"), String)
                        Else
                            .TipoContrato = String.Empty
                        End If
                        If Not IsDBNull(Row("TipoJornada")) Then
                            .TipoJornada = CType(Row("TipoJornada"), String)
                        Else
                            .TipoJornada = String.Empty
                        End If
                        If Not IsDBNull(Row("Sindicalizado")) Then
                            .Sindicalizado = CType(Row("Sindicalizado"), String)
                        Else
                            .Sindicalizado = String.Empty
                        End If
                        If Not IsDBNull(Row("Antiguedad")) Then
                            .Antiguedad = CType(Row("Antiguedad"), String)
                        Else
                            .Antiguedad = String.Empty
                        End If
                        ' A null start date leaves the property untouched, so it keeps whatever
                        ' value CLS_EmployeeInfo gives it by default. There is no Else branch as
                        ' there is for the text fields.
                        If Not IsDBNull(Row("FechaInicioRelLaboral")) Then
                            .FechaInicioRelLaboral = CType(Row("FechaInicioRelLaboral"), Date)
                        End If
                        ' Null salary columns become 0D, so a missing amount cannot be told apart
                        ' from a real zero after mapping.
                        If Not IsDBNull(Row("SalarioBaseCotApor")) Then
                            .SalarioBaseCotApor = CType(Row("SalarioBaseCotApor"), Decimal)
                        Else
                            .SalarioBaseCotApor = 0D
                        End If
                        If Not IsDBNull(Row("SalarioDiarioIntegrado")) Then
                            .SalarioDiarioIntegrado = CType(Row("SalarioDiarioIntegrado"), Decimal)
                        Else
                            .SalarioDiarioIntegrado = 0D
                        End If
                        If Not IsDBNull(Row("PeriodicidadPago")) Then
                            .PeriodicidadPago = CType(Row("PeriodicidadPago"), String)
                        Else
                            .PeriodicidadPago = String.Empty
                        End If
                        .MetodoDePago = Row("MetodoDePago").ToString.Trim
                        If Not IsDBNull(Row("Banco")) Then
                            .Banco = CType(Row("Banco"), String)
                        Else
                            .Banco = String.Empty
                        End If
                        If Not IsDBNull(Row("CuentaBancaria")) Then
                            .CuentaBancaria = CType(Row("CuentaBancaria"), String)
                        Else
                            .CuentaBancaria = String.Empty
                        End If
                        If Not IsDBNull(Row("ClaveEntFed")) Then
                            .ClaveEntFed = CType(Row("ClaveEntFed"), String)
                        Else
                            .ClaveEntFed = String.Empty
                        End If
                        If Not IsDBNull(Row("AgrupadorSAT")) Then
                            .AgrupadorSAT = CType(Row("AgrupadorSAT"), String)
                        Else
                            .AgrupadorSAT = String.Empty
                        End If
                        ' As with the start date, a null here leaves the Boolean property at its
                        ' default instead of assigning a value.
                        If Not IsDBNull(Row("EstatusMigracionZalbeno")) Then
                            .EstatusMigracionZalbeno = CType(Row("EstatusMigracionZalbeno"), Boolean)
                        End If
                        ' The CLAVE_* columns follow the same DBNull-to-empty rule as the other
                        ' text fields.
                        If Not IsDBNull(Row("CLAVE_EMPRESA")) Then
                            .CLAVE_EMPRESA = CType(Row("CLAVE_EMPRESA"), String)
                        Else
                            .CLAVE_EMPRESA = String.Empty
                        End If
                        If Not IsDBNull(Row("CLAVE_SUCURSAL")) Then
                            .CLAVE_SUCURSAL = CType(Row("CLAVE_SUCURSAL"), String)
                        Else
                            .CLAVE_SUCURSAL = String.Empty
                        End If
                        If Not IsDBNull(Row("CLAVE_DEPARTAMENTO")) Then
                            .CLAVE_DEPARTAMENTO = CType(Row("CLAVE_DEPARTAMENTO"), String)
                        Else
                            .CLAVE_DEPARTAMENTO = String.Empty
                        End If
                        If Not IsDBNull(Row("CLAVE_PUESTO")) Then
                            .CLAVE_PUESTO = CType(Row("CLAVE_PUESTO"), String)
                        Else
                            .CLAVE_PUESTO = String.Empty
                        End If
                        If Not IsDBNull(Row("CLAVE_CENTROC")) Then
                            .CLAVE_CENTROC = CType(Row("CLAVE_CENTROC"), String)
                        Else
                            .CLAVE_CENTROC = String.Empty
                        End If

                    End With
                    returnValue = LocEmployee

                Else
                    ' This throw is caught by the Catch just below and wrapped once. A caller such
                    ' as GetEmployee(Id) wraps it again, giving "CLS_EmployeeDAL.GetEmployee:
                    ' CLS_EmployeeDAL.GetEmployee: No recibí...".
                    Throw New Exception("No recibí el parámetro para inicializar el objeto Employee")
                End If

            Catch ex As Exception
                Dim ErrMsg As String = String.Format("CLS_EmployeeDAL.GetEmployee: {0}", ex.Message)
                Console.WriteLine(ErrMsg)
                Throw New Exception(ErrMsg)
            End Try

            Return returnValue

        End Function

        ''' <summary>
        ''' Builds a column/value list from the employee and hands it to Functions.InsertinBook. The
        ''' integer it returns is passed back unchanged. Id is not part of the list. A Nothing
        ''' employee throws, and the error is wrapped with the Insert prefix.
        ''' </summary>
        Public Function Insert(Employee As CLS_EmployeeInfo) As Integer

            Dim Result As Integer

            Try

                If Not Employee Is Nothing Then

                    With Employee

                        ' Each entry pairs a column name with a string value and a FieldType tag.
                        ' The column names must match those read in the DataRow overload, or a
                        ' record written here cannot be read back.
                        Dim FieldValues As New List(Of Common.DataLayer.CLS_FieldValues)
                        With Employee
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("RFC", .RFC, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("RazonSocial", .RazonSocial, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("Nombre", .Nombre, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("RFCEmpresa", .RFCEmpresa, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("RegistroPatronal", .RegistroPatronal, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("Curp", .Curp, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("NumEmpleado", .NumEmpleado, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("NumSeguridadSocial", .NumSeguridadSocial, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("Departamento", .Departamento, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("Puesto", .Puesto, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("RiesgoPuesto", .RiesgoPuesto, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("TipoRegimen", .TipoRegimen, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("TipoContrato", .TipoContrato, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("TipoJornada", .TipoJornada, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("Sindicalizado", .Sindicalizado, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("Antiguedad", .Antiguedad, ModEnums.FieldType.Texto))
                            ' CStr on a Date and on a Decimal uses the current culture. The text
                            ' handed to InsertinBook can therefore differ between machines; under
                            ' a comma-decimal culture, 1234.5 becomes "1234,5". The Fecha and
                            ' Numero tags tell the helper how to interpret these strings.
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("FechaInicioRelLaboral", CStr(.FechaInicioRelLaboral), ModEnums.FieldType.Fecha))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("SalarioBaseCotApor", CStr(.SalarioBaseCotApor), ModEnums.FieldType.Numero))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("SalarioDiarioIntegrado", CStr(.SalarioDiarioIntegrado), ModEnums.FieldType.Numero))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("PeriodicidadPago", .PeriodicidadPago, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("MetodoDePago", .MetodoDePago, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("Banco", .Banco, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("CuentaBancaria", .CuentaBancaria, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("ClaveEntFed", .ClaveEntFed, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("AgrupadorSAT", .AgrupadorSAT, ModEnums.FieldType.Texto))
                            ' The Boolean is turned into "1" or "0": IIf returns the Integer boxed
                            ' as Object, and CType then gives the string. The SiNo tag marks it as
                            ' a yes/no field.
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("EstatusMigracionZalbeno", CType(IIf(.EstatusMigracionZalbeno, 1, 0), String), ModEnums.FieldType.SiNo))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("CLAVE_EMPRESA", .CLAVE_EMPRESA, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("CLAVE_SUCURSAL", .CLAVE_SUCURSAL, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("CLAVE_DEPARTAMENTO", .CLAVE_DEPARTAMENTO, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("CLAVE_PUESTO", .CLAVE_PUESTO, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("CLAVE_CENTROC", .CLAVE_CENTROC, ModEnums.FieldType.Texto))
                        End With
                        ' Nothing is passed for the third argument. The employee's fields travel
                        ' only through FieldValues.
                        Result = Functions.InsertinBook(BookName, FieldValues, Nothing, ConnectionString)

                    End With

                Else
                    ' The message mentions a client although the argument is an employee. It is
                    ' still wrapped with the Insert prefix by the Catch below.
                    Throw New Exception("No recibí el parámetro de cliente.")
                End If

            Catch ex As Exception
                Dim ErrMsg As String = String.Format("CLS_EmployeeDAL.Insert: {0}", ex.Message)
                Console.WriteLine(ErrMsg)
                Throw New Exception(ErrMsg)
            End Try

            Return Result

        End Function

        ''' <summary>
        ''' Sends the same column list as Insert to Functions.UpdateinBook, with the employee's Id
        ''' (widened to Long) identifying the record. Every listed column is written, so any field
        ''' left empty on the object overwrites the stored value.
        ''' </summary>
        Public Function Update(Employee As CLS_EmployeeInfo) As Integer

            Dim Result As Integer

            Try

                If Not Employee Is Nothing Then

                    With Employee

                        ' This list must stay in step with the one in Insert. A column added to
                        ' only one of them is either never written on update or never set on
                        ' insert.
                        Dim FieldValues As New List(Of Common.DataLayer.CLS_FieldValues)
                        With Employee
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("RFC", .RFC, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("RazonSocial", .RazonSocial, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("Nombre", .Nombre, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("RFCEmpresa", .RFCEmpresa, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("RegistroPatronal", .RegistroPatronal, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("Curp", .Curp, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("NumEmpleado", .NumEmpleado, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("NumSeguridadSocial", .NumSeguridadSocial, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("Departamento", .Departamento, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("Puesto", .Puesto, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("RiesgoPuesto", .RiesgoPuesto, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("TipoRegimen", .TipoRegimen, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("TipoContrato", .TipoContrato, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("TipoJornada", .TipoJornada, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("Sindicalizado", .Sindicalizado, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("Antiguedad", .Antiguedad, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("FechaInicioRelLaboral", CStr(.FechaInicioRelLaboral), ModEnums.FieldType.Fecha))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("SalarioBaseCotApor", CStr(.SalarioBaseCotApor), ModEnums.FieldType.Numero))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("SalarioDiarioIntegrado", CStr(.SalarioDiarioIntegrado), ModEnums.FieldType.Numero))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("PeriodicidadPago", .PeriodicidadPago, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("MetodoDePago", .MetodoDePago, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("Banco", .Banco, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("CuentaBancaria", .CuentaBancaria, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("ClaveEntFed", .ClaveEntFed, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("AgrupadorSAT", .AgrupadorSAT, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("EstatusMigracionZalbeno", CType(IIf(.EstatusMigracionZalbeno, 1, 0), String), ModEnums.FieldType.SiNo))

                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("CLAVE_EMPRESA", .CLAVE_EMPRESA, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("CLAVE_SUCURSAL", .CLAVE_SUCURSAL, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("CLAVE_DEPARTAMENTO", .CLAVE_DEPARTAMENTO, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("CLAVE_PUESTO", .CLAVE_PUESTO, ModEnums.FieldType.Texto))
                            FieldValues.Add(New Common.DataLayer.CLS_FieldValues("CLAVE_CENTROC", .CLAVE_CENTROC, ModEnums.FieldType.Texto))
                        End With
                        ' Id is the value that was read from num_doc during mapping. An employee
                        ' created in code with no Id set passes the property's default here.
                        Result = Functions.UpdateinBook(BookName, FieldValues, Nothing, CType(.Id, Long), ConnectionString)

                    End With

                Else
                    Throw New Exception("No recibí el parámetro de cliente.")
                End If

            Catch ex As Exception
                Dim ErrMsg As String = String.Format("CLS_EmployeeDAL.Update: {0}", ex.Message)
                Console.WriteLine(ErrMsg)
                Throw New Exception(ErrMsg)
            End Try

            Return Result

        End Function

        ''' <summary>
        ''' Reports whether any row with num_doc &gt; 0 has the given RFC. Unlike the lookups, it
        ''' has no Try block and no check that the header table name is non-empty, so any exception
        ''' from the helpers reaches the caller unwrapped.
        ''' </summary>
        Public Function EmployeeExists(RFC As String) As Boolean

            Dim BookObj As CLS_MAESTRA = New CLS_MAESTRA With {.ConnectionString = ConnectionString}
            Dim HeaderTableName As String = BookObj.GetHeaderTableName(BookName)

            ' The statement always yields a single scalar, 1 or 0, so ExecuteScalar gets one
            ' value. Quote doubling and the Nothing-to-empty rule match GetEmployee(RFC), which
            ' means both methods agree on which rows count.
            Dim Sentence As String = String.Format("if exists(select rfc from {0} where num_doc > 0 and RFC = '{1}') select 1; else Select 0;", HeaderTableName, If(RFC, String.Empty).Replace("'", "''"))
            Dim Result As Object = Global.LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(Sentence, ConnectionString)

            ' The checks run left to right with short-circuiting, so Nothing, DBNull and
            ' non-numeric results all give False before the Integer conversion. Only a result
            ' equal to 1 gives True; a 0 or any other number gives False.
            If (Not Result Is Nothing) AndAlso (Not IsDBNull(Result)) AndAlso (IsNumeric(Result)) AndAlso (CType(Result, Integer) = 1) Then
                Return True
            Else
                Return False
            End If

        End Function

    End Class

End Namespace
