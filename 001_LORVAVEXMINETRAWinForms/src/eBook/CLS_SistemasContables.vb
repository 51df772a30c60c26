' Makes sure each accounting report a system needs has a stored definition and, when that
' definition is flagged for update, rebuilds its Crystal Reports RPT against the configured
' database and stores the rebuilt file as an attachment of the report. VerificaReportes drives the
' run: it calls one Verifica method per report in a fixed order and writes each returned report Id
' into the matching property of the system info object. Every Verifica method follows the same
' path: a business-layer GetOrCreate call yields the definition, CreateNewRpt rebinds the
' template's tables and saves a copy under the RPT folder, then existing attachments for that Id
' are cleared and the new file bytes are saved. The SplashScreenManager property is the one shared
' state, and it must be set before VerificaReportes or any Verifica method runs.
Imports SPV = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports BE = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.GLOBAL
Imports DevExpress.XtraSplashScreen

Namespace eBook
''' <summary>
''' Each Verifica method creates its own business-layer objects per call, so the only state an
''' instance carries between calls is the SplashScreenManager reference.
''' </summary>
Public Class CLS_SistemasContables

    ''' <summary>
    ''' Every Verifica method calls SetWaitFormDescription on this property without a null check, so
    ''' it has to be assigned first. Inside a Try the resulting error becomes a message box and an
    ''' Id of 0; outside one it propagates to the caller.
    ''' </summary>
    Property SplashScreenManager As SplashScreenManager

    ''' <summary>
    ''' Runs the fourteen report checks in a fixed order and stores each returned Id on
    ''' AccountingSystemInfo. Each report name is the system's Clave followed by a fixed suffix. It
    ''' always returns True. A report whose Verifica method has a Try shows its failure in a message
    ''' box and stores Id 0. VerificaPolizasPorFecha, VerificaPolizasPorFechaResumido,
    ''' VerificaAuxiliarMensual and VerificaAuxiliarAnual have no Try, so an exception from one of
    ''' them leaves this method and the later Ids are not assigned.
    ''' </summary>
    Public Function VerificaReportes(ByVal AccountingSystemInfo As BE.InternalBooks.CLS_AccountingSystemInfo, ByVal CuentasTableName As String, ByVal DeptosTableName As String, ByVal SaldosTableName As String, ByVal PolizasBookName As String, ByVal PolizasTableName As String, ByVal ClaveBusquedaTableName As String) As Boolean

        With AccountingSystemInfo

            'Balanza de comprobación
            SplashScreenManager.SetWaitFormDescription("Verificamos reporte Balanza de comprobacion...")
            ' Example of the name built here: Clave "EMP1" gives "EMP1_BalanzaDeComprobacion". The
            ' other reports only change the suffix after the underscore.
            .IdBalanzaComprobacion = VerificaBalanzaDeComprobacion(String.Format("{0}_BalanzaDeComprobacion", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            'Balanza de comprobación anual
            SplashScreenManager.SetWaitFormDescription("Verificamos reporte Balanza de comprobación Anual...")
            .IdBalanzaComprobacionAnual = VerificaBalanzaDeComprobacionAnual(String.Format("{0}_BalanzaDeComprobacionAnual", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            '*** Auxiliar mensual anual
            SplashScreenManager.SetWaitFormDescription("Actualizamos reporte de Auxiliar Mensual...")
            ' VerificaAuxiliarMensual has no Try. A failure here stops the whole run before the
            ' remaining properties are assigned.
            .IdAuxMensual = VerificaAuxiliarMensual(String.Format("{0}_AuxMensual", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            SplashScreenManager.SetWaitFormDescription("Actualizamos reporte de Auxiliar Anual...")
            .IdAuxAnual = VerificaAuxiliarAnual(String.Format("{0}_AuxAnual", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            SplashScreenManager.SetWaitFormDescription("Verificamos reporte Auxiliar Mensual Depto...")
            .IdAuxiliarMensualDepto = VerificaAuxiliarMensualDepto(String.Format("{0}_AuxiliarMensualDepto", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            SplashScreenManager.SetWaitFormDescription("Verificamos reporte Auxiliar Anual Depto...")
            .IdAuxiliarAnualDepto = VerificaAuxiliarAnualDepto(String.Format("{0}_AuxiliarAnualDepto", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            SplashScreenManager.SetWaitFormDescription("Verificamos reporte Auxiliar Mensual Depto Nivel...")
            .IdAuxiliarMensualDeptoNivel = VerificaAuxiliarMensualDeptoNivel(String.Format("{0}_AuxiliarMensualDeptoNivel", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            SplashScreenManager.SetWaitFormDescription("Verificamos reporte Auxiliar Anual Depto Nivel...")
            .IdAuxiliarAnualDeptoNivel = VerificaAuxiliarAnualDeptoNivel(String.Format("{0}_AuxiliarAnualDeptoNivel", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            '*** Polizas
            SplashScreenManager.SetWaitFormDescription("Actualizamos reporte Polizas x Fecha...")
            ' This Id has to be assigned before the next step, which passes .IdPolizasPorFecha to
            ' the summarized report. Moving that step above this one would hand it an unassigned
            ' Id.
            .IdPolizasPorFecha = VerificaPolizasPorFecha(String.Format("{0}_PolizasXFecha", .Clave), PolizasBookName, CuentasTableName, DeptosTableName, PolizasTableName, ClaveBusquedaTableName)

            SplashScreenManager.SetWaitFormDescription("Actualizamos reporte de Polizas por Fecha Resumido...")
            ' The summarized report receives only its name, the book name and the Id of the
            ' detailed report. It gets no table names, so its definition is built from the
            ' detailed report's Id.
            .IdPolizasXFechaResumen = VerificaPolizasPorFechaResumido(String.Format("{0}_PolizasXFechaResumido", .Clave), PolizasBookName, .IdPolizasPorFecha)

            SplashScreenManager.SetWaitFormDescription("Verificamos reporte Pólizas por Fecha Resumen Depto...")
            ' This report uses the same inputs as the detailed one, including the search-key
            ' table, but it does not depend on the detailed report's Id.
            .IdPolizasXFechaResumenDepto = VerificaPolizasPorFechaResumenDepto(String.Format("{0}_PolizasPorFechaResumenDepto", .Clave), PolizasBookName, CuentasTableName, DeptosTableName, PolizasTableName, ClaveBusquedaTableName)

            '*** Estados financieros
            SplashScreenManager.SetWaitFormDescription("Verificamos reporte Balance General...")
            .IdBalanceGeneral = VerificaBalanceGeneral(String.Format("{0}_BalanceGeneral", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            SplashScreenManager.SetWaitFormDescription("Verificamos reporte Estado de Resultados...")
            .IdEstadoResultados = VerificaEstadoResultados(String.Format("{0}_EstadoResultados", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            SplashScreenManager.SetWaitFormDescription("Verificamos reporte Estado de Resultados por Depto...")
            .IdEstadoResultadosxDepto = VerificaEstadoResultadosPorDepto(String.Format("{0}_EstadoResultadosPorDepto", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

        End With

        ' Returning True says nothing about success. Callers have to inspect the stored Ids, where
        ' 0 marks a report whose Verifica method caught an exception.
        Return True

    End Function

    ''' <summary>
    ''' Gets or creates the trial balance definition through CLS_SaldoBAL and, when it is flagged
    ''' for update, republishes its RPT. It returns the definition's Id. If anything inside the Try
    ''' fails, a message box is shown and the function falls through to return 0, the Integer
    ''' default.
    ''' </summary>
    Public Function VerificaBalanzaDeComprobacion(ByVal ReportName As String, ByVal CuentasTableName As String, ByVal DeptosTableName As String, ByVal SaldosTableName As String, ByVal PolizasTableName As String) As Integer

        Try

            '1. Verificamos si el sistema tiene configurado el reporte de BC
            Dim SystemManagerBAL As New SPV.DefaultBooks.CLS_SaldoBAL
            ' The Id on the returned definition ties the steps together. It locates the RPT
            ' template, keys the attachment and is the return value.
            Dim BalanzaReportInfo As BE.CLS_ReportInfo = SystemManagerBAL.GetOrCreateBalanzaComprobacionReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            '2. Verificamos si tiene el RPT publicado
            SplashScreenManager.SetWaitFormDescription("Creado el RPT Balanza de comprobación...")
            ' When ActualizarPorChk is False, no file is built or saved and the existing Id is
            ' returned unchanged.
            If BalanzaReportInfo.ActualizarPorChk Then

                Dim ReporteBAL As New SPV.CLS_ReportBAL
                ' The template location comes from the application's startup folder and the report
                ' Id. CreateNewRpt below checks that the path is neither null nor blank before
                ' loading.
                Dim RPTFilePath As String = ReporteBAL.GetRPTFilePath(Application.StartupPath, BalanzaReportInfo.Id)
                Dim RPTParameters As New Hashtable

                With RPTParameters
                    ' Month, department and year are given the placeholder "0" and the account the
                    ' empty string. CreateNewRpt receives this table, but the table rebinding it
                    ' does reads only the path and the procedure name.
                    .Add("@MES", "0")
                    .Add("@DEPTO", "0")
                    .Add("@ANIO", "0")
                    .Add("@CUENTACONTABLE", "")
                End With

                'Publicamos el reporte en la BD del cliente
                SplashScreenManager.SetWaitFormDescription("Publicando Balanza Comprobación...")

                ' On its own failure, CreateNewRpt shows a message and returns Nothing instead of
                ' throwing. The steps below then run with a Nothing path, and whatever
                ' GetFileAsByteArray does with it decides what happens next.
                Dim newFilePath As String = CreateNewRpt(RPTFilePath, RPTParameters, BalanzaReportInfo.StoredProcedure)
                ' Drops the first eight characters of the procedure name, the same cut
                ' CreateNewRpt uses for its local copy. Example: "abcdefghBalanza" gives
                ' "Balanza.rpt". A name shorter than eight characters throws
                ' ArgumentOutOfRangeException, which the Catch below turns into a message and a
                ' return of 0.
                Dim fileName As String = BalanzaReportInfo.StoredProcedure.Substring(8) + ".rpt"
                Dim FileBAL As New SPV.CLS_FileAttach
                Dim fileContent As Byte() = CLS_FileAccess.GetFileAsByteArray(newFilePath)
                ' ProgramSec "dbCONF_REPORTES" together with IdSec set to the report Id is what
                ' links the stored file to this report definition. AttachDate takes the local time
                ' of the run.
                Dim fileInfo As New BE.CLS_FileAttachInfo With {.ProgramSec = "dbCONF_REPORTES", .IdSec = BalanzaReportInfo.Id, .AttachDate = Now, .FileName = fileName, .FileData = fileContent}

                ' The clean step runs before Save, so it acts on attachments stored by earlier
                ' runs. The file built in this run is added only afterwards.
                ReporteBAL.CleanReportFileAttach(BalanzaReportInfo.Id)
                FileBAL.Save(fileInfo)

            End If

            Return BalanzaReportInfo.Id

        Catch ex As Exception
            ' The message is shown with an Information icon even though it reports an error.
            ' Because no Return follows, the caller receives 0.
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function

    ''' <summary>
    ''' Same flow as the monthly trial balance, using the annual definition from CLS_SaldoBAL. It
    ''' has the same placeholder parameters and file naming, and it returns 0 after a caught
    ''' exception.
    ''' </summary>
    Public Function VerificaBalanzaDeComprobacionAnual(ByVal ReportName As String, ByVal CuentasTableName As String, ByVal DeptosTableName As String, ByVal SaldosTableName As String, ByVal PolizasTableName As String) As Integer

        Try

            '1. Verificamos si el sistema tiene configurado el reporte de BC Anual
            Dim SystemManagerBAL As New SPV.DefaultBooks.CLS_SaldoBAL
            ' The annual variant takes the same four table names as the monthly one. Only the
            ' GetOrCreate method and the report name passed in differ.
            Dim BalanzaAnualReportInfo As BE.CLS_ReportInfo = SystemManagerBAL.GetOrCreateBalanzaComprobacionAnualReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            '2. Verificamos si tiene el RPT publicado
            SplashScreenManager.SetWaitFormDescription("Creado el RPT Balanza de comprobación Anual...")
            If BalanzaAnualReportInfo.ActualizarPorChk Then

                Dim ReporteBAL As New SPV.CLS_ReportBAL
                Dim RPTFilePath As String = ReporteBAL.GetRPTFilePath(Application.StartupPath, BalanzaAnualReportInfo.Id)
                Dim RPTParameters As New Hashtable

                With RPTParameters
                    .Add("@MES", "0")
                    .Add("@DEPTO", "0")
                    .Add("@ANIO", "0")
                    .Add("@CUENTACONTABLE", "")
                End With

                'Publicamos el reporte en la BD del cliente
                SplashScreenManager.SetWaitFormDescription("Publicando Balanza Comprobación Anual...")

                Dim newFilePath As String = CreateNewRpt(RPTFilePath, RPTParameters, BalanzaAnualReportInfo.StoredProcedure)
                ' The attachment name is again the procedure name without its first eight
                ' characters plus ".rpt", so it matches the copy CreateNewRpt wrote.
                Dim fileName As String = BalanzaAnualReportInfo.StoredProcedure.Substring(8) + ".rpt"
                Dim FileBAL As New SPV.CLS_FileAttach
                Dim fileContent As Byte() = CLS_FileAccess.GetFileAsByteArray(newFilePath)
                Dim fileInfo As New BE.CLS_FileAttachInfo With {.ProgramSec = "dbCONF_REPORTES", .IdSec = BalanzaAnualReportInfo.Id, .AttachDate = Now, .FileName = fileName, .FileData = fileContent}

                ReporteBAL.CleanReportFileAttach(BalanzaAnualReportInfo.Id)
                FileBAL.Save(fileInfo)

            End If

            Return BalanzaAnualReportInfo.Id

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function

    ''' <summary>
    ''' Department variant of the monthly ledger. The definition comes from CLS_CuentaContableBAL
    ''' rather than CLS_SaldoBAL, and errors inside the Try end in a message box and a return of 0.
    ''' </summary>
    Public Function VerificaAuxiliarMensualDepto(ByVal ReportName As String, ByVal CuentasTableName As String, ByVal DeptosTableName As String, ByVal SaldosTableName As String, ByVal PolizasTableName As String) As Integer

        Try

            '1. Verificamos si el sistema tiene configurado el reporte 
            Dim SystemManagerBAL As New SPV.DefaultBooks.CLS_CuentaContableBAL
            ' The progress text on the next line is set only after GetOrCreate returns, so while
            ' the definition is being created the splash still shows the text set by
            ' VerificaReportes.
            Dim DeptoReportInfo As BE.CLS_ReportInfo = SystemManagerBAL.GetOrCreateAuxiliarMensualDeptoReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            SplashScreenManager.SetWaitFormDescription("Creado el RPT Auxiliar Mensual Departamento...")

            '2. Verificamos si tiene el RPT publicado
            If DeptoReportInfo.ActualizarPorChk Then

                Dim ReporteBAL As New SPV.CLS_ReportBAL
                Dim RPTFilePath As String = ReporteBAL.GetRPTFilePath(Application.StartupPath, DeptoReportInfo.Id)
                Dim RPTParameters As New Hashtable

                With RPTParameters
                    .Add("@MES", "0")
                    .Add("@DEPTO", "0")
                    .Add("@ANIO", "0")
                    ' This report's account key is "@CUENTA" rather than "@CUENTACONTABLE", as in
                    ' the non-department ledgers further down.
                    .Add("@CUENTA", "")
                End With

                'Publicamos el reporte en la BD del cliente
                SplashScreenManager.SetWaitFormDescription("Publicando Auxiliar Mensual Departamento...")

                Dim newFilePath As String = CreateNewRpt(RPTFilePath, RPTParameters, DeptoReportInfo.StoredProcedure)
                Dim fileName As String = DeptoReportInfo.StoredProcedure.Substring(8) + ".rpt"
                Dim FileBAL As New SPV.CLS_FileAttach
                Dim fileContent As Byte() = CLS_FileAccess.GetFileAsByteArray(newFilePath)
                Dim fileInfo As New BE.CLS_FileAttachInfo With {.ProgramSec = "dbCONF_REPORTES", .IdSec = DeptoReportInfo.Id, .AttachDate = Now, .FileName = fileName, .FileData = fileContent}

                ReporteBAL.CleanReportFileAttach(DeptoReportInfo.Id)
                FileBAL.Save(fileInfo)

            End If

            Return DeptoReportInfo.Id

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function

    ''' <summary>
    ''' Department-and-level variant of the monthly ledger. It uses the same CLS_CuentaContableBAL
    ''' flow as VerificaAuxiliarMensualDepto and returns 0 after a caught exception.
    ''' </summary>
    Public Function VerificaAuxiliarMensualDeptoNivel(ByVal ReportName As String, ByVal CuentasTableName As String, ByVal DeptosTableName As String, ByVal SaldosTableName As String, ByVal PolizasTableName As String) As Integer

        Try

            '1. Verificamos si el sistema tiene configurado el reporte 
            Dim SystemManagerBAL As New SPV.DefaultBooks.CLS_CuentaContableBAL
            Dim DeptoNivelReportInfo As BE.CLS_ReportInfo = SystemManagerBAL.GetOrCreateAuxiliarMensualDeptoNivelReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            SplashScreenManager.SetWaitFormDescription("Creado el RPT Auxiliar Mensual Departamento Nivel...")

            '2. Verificamos si tiene el RPT publicado
            If DeptoNivelReportInfo.ActualizarPorChk Then

                Dim ReporteBAL As New SPV.CLS_ReportBAL
                Dim RPTFilePath As String = ReporteBAL.GetRPTFilePath(Application.StartupPath, DeptoNivelReportInfo.Id)
                Dim RPTParameters As New Hashtable

                With RPTParameters
                    .Add("@MES", "0")
                    .Add("@DEPTO", "0")
                    .Add("@ANIO", "0")
                    .Add("@CUENTACONTABLE", "")
                End With

                'Publicamos el reporte en la BD del cliente
                SplashScreenManager.SetWaitFormDescription("Auxiliar Mensual Departamento Nivel...")

                Dim newFilePath As String = CreateNewRpt(RPTFilePath, RPTParameters, DeptoNivelReportInfo.StoredProcedure)
                ' Unlike the other reports, the stored name ends in "_.rpt". Example:
                ' "abcdefghNivel" is attached as "Nivel_.rpt", while CreateNewRpt saved the local
                ' copy as "Nivel.rpt".
                Dim fileName As String = DeptoNivelReportInfo.StoredProcedure.Substring(8) + "_.rpt"
                Dim FileBAL As New SPV.CLS_FileAttach
                Dim fileContent As Byte() = CLS_FileAccess.GetFileAsByteArray(newFilePath)
                Dim fileInfo As New BE.CLS_FileAttachInfo With {.ProgramSec = "dbCONF_REPORTES", .IdSec = DeptoNivelReportInfo.Id, .AttachDate = Now, .FileName = fileName, .FileData = fileContent}

                ReporteBAL.CleanReportFileAttach(DeptoNivelReportInfo.Id)
                FileBAL.Save(fileInfo)

            End If

            Return DeptoNivelReportInfo.Id

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function

    ''' <summary>
    ''' Annual department ledger. The definition comes from CLS_CuentaContableBAL, and the flow and
    ''' error handling are the same as the monthly department version.
    ''' </summary>
    Public Function VerificaAuxiliarAnualDepto(ByVal ReportName As String, ByVal CuentasTableName As String, ByVal DeptosTableName As String, ByVal SaldosTableName As String, ByVal PolizasTableName As String) As Integer

        Try

            '1. Verificamos si el sistema tiene configurado el reporte
            Dim SystemManagerBAL As New SPV.DefaultBooks.CLS_CuentaContableBAL
            ' The variable name says Balanza, but the definition comes from
            ' GetOrCreateAuxiliarAnualDeptoReport.
            Dim BalanzaReportInfo As BE.CLS_ReportInfo = SystemManagerBAL.GetOrCreateAuxiliarAnualDeptoReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            '2. Verificamos si tiene el RPT publicado
            SplashScreenManager.SetWaitFormDescription("Creado el RPT Auxiliar Anual Departamento...")
            If BalanzaReportInfo.ActualizarPorChk Then

                Dim ReporteBAL As New SPV.CLS_ReportBAL
                Dim RPTFilePath As String = ReporteBAL.GetRPTFilePath(Application.StartupPath, BalanzaReportInfo.Id)
                Dim RPTParameters As New Hashtable

                With RPTParameters
                    .Add("@MES", "0")
                    .Add("@DEPTO", "0")
                    .Add("@ANIO", "0")
                    .Add("@CUENTACONTABLE", "")
                End With

                'Publicamos el reporte en la BD del cliente
                SplashScreenManager.SetWaitFormDescription("Auxiliar Anual Departamento...")

                Dim newFilePath As String = CreateNewRpt(RPTFilePath, RPTParameters, BalanzaReportInfo.StoredProcedure)
                Dim fileName As String = BalanzaReportInfo.StoredProcedure.Substring(8) + ".rpt"
                Dim FileBAL As New SPV.CLS_FileAttach
                Dim fileContent As Byte() = CLS_FileAccess.GetFileAsByteArray(newFilePath)
                Dim fileInfo As New BE.CLS_FileAttachInfo With {.ProgramSec = "dbCONF_REPORTES", .IdSec = BalanzaReportInfo.Id, .AttachDate = Now, .FileName = fileName, .FileData = fileContent}

                ReporteBAL.CleanReportFileAttach(BalanzaReportInfo.Id)
                FileBAL.Save(fileInfo)

            End If

            Return BalanzaReportInfo.Id

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function

    ''' <summary>
    ''' Annual department-and-level ledger. Unlike its monthly counterpart, the attachment here is
    ''' named with a plain ".rpt" ending.
    ''' </summary>
    Public Function VerificaAuxiliarAnualDeptoNivel(ByVal ReportName As String, ByVal CuentasTableName As String, ByVal DeptosTableName As String, ByVal SaldosTableName As String, ByVal PolizasTableName As String) As Integer

        Try

            '1. Verificamos si el sistema tiene configurado el reporte
            Dim SystemManagerBAL As New SPV.DefaultBooks.CLS_CuentaContableBAL
            Dim DeptoNivelReportInfo As BE.CLS_ReportInfo = SystemManagerBAL.GetOrCreateAuxiliarAnualDeptoNivelReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            '2. Verificamos si tiene el RPT publicado
            SplashScreenManager.SetWaitFormDescription("Creado el RPT Auxiliar Anual Departamento Nivel...")
            If DeptoNivelReportInfo.ActualizarPorChk Then

                Dim ReporteBAL As New SPV.CLS_ReportBAL
                Dim RPTFilePath As String = ReporteBAL.GetRPTFilePath(Application.StartupPath, DeptoNivelReportInfo.Id)
                Dim RPTParameters As New Hashtable

                With RPTParameters
                    .Add("@MES", "0")
                    .Add("@DEPTO", "0")
                    .Add("@ANIO", "0")
                    .Add("@CUENTACONTABLE", "")
                End With

                'Publicamos el reporte en la BD del cliente
                SplashScreenManager.SetWaitFormDescription("Auxiliar Anual Departamento Nivel...")

                Dim newFilePath As String = CreateNewRpt(RPTFilePath, RPTParameters, DeptoNivelReportInfo.StoredProcedure)
                Dim fileName As String = DeptoNivelReportInfo.StoredProcedure.Substring(8) + ".rpt"
                Dim FileBAL As New SPV.CLS_FileAttach
                Dim fileContent As Byte() = CLS_FileAccess.GetFileAsByteArray(newFilePath)
                Dim fileInfo As New BE.CLS_FileAttachInfo With {.ProgramSec = "dbCONF_REPORTES", .IdSec = DeptoNivelReportInfo.Id, .AttachDate = Now, .FileName = fileName, .FileData = fileContent}

                ReporteBAL.CleanReportFileAttach(DeptoNivelReportInfo.Id)
                FileBAL.Save(fileInfo)

            End If

            Return DeptoNivelReportInfo.Id

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function

    ''' <summary>
    ''' Summary-by-department journal report. The business object is CLS_PolizaBAL, constructed with
    ''' the book name, and the same book name is also passed to GetOrCreate. It returns 0 after a
    ''' caught exception.
    ''' </summary>
    Public Function VerificaPolizasPorFechaResumenDepto(ByVal ReportName As String, ByVal PolizasBookName As String, ByVal CuentasTableName As String, ByVal DeptoTableName As String, ByVal PolizasTableName As String, ByVal ClaveBusquedaTableName As String) As Integer

        Try

            '1. Verificamos si el sistema tiene configurado el reporte de Polizas por fecha
            Dim sys As New SPV.DefaultBooks.CLS_PolizaBAL(PolizasBookName)

            Dim PolizaReportInfo As BE.CLS_ReportInfo = sys.GetOrCreatePolizasPorFechaResumenDeptoReport(ReportName, PolizasBookName, CuentasTableName, DeptoTableName, PolizasTableName, ClaveBusquedaTableName)

            '2. Verificamos si tiene el RPT publicado
            If PolizaReportInfo.ActualizarPorChk Then

                ' In this method the progress text is set only when the RPT is rebuilt. A
                ' definition that needs no update leaves the previous text on the splash.
                SplashScreenManager.SetWaitFormDescription("Creamos el RPT Polizas por Fecha Resumen Depto...")
                Dim ReporteBAL As New SPV.CLS_ReportBAL
                Dim RPTFilePath As String = ReporteBAL.GetRPTFilePath(Application.StartupPath, PolizaReportInfo.Id)
                Dim RPTParameters As New Hashtable

                With RPTParameters
                    ' Journal reports use their own keys: voucher type, voucher number and the
                    ' initial and final folios, all given empty placeholders.
                    .Add("@TIPOPOLIZA", "")
                    .Add("@FOLINICIAL", "")
                    .Add("@NUMPOLIZA", "")
                    .Add("@FOLFINAL", "")
                End With

                'Publicamos el reporte en la BD del cliente
                SplashScreenManager.SetWaitFormDescription("Polizas por Fecha Resumen Depto...")

                Dim newFilePath As String = CreateNewRpt(RPTFilePath, RPTParameters, PolizaReportInfo.StoredProcedure)
                Dim fileName As String = PolizaReportInfo.StoredProcedure.Substring(8) + ".rpt"
                Dim FileBAL As New SPV.CLS_FileAttach
                Dim fileContent As Byte() = CLS_FileAccess.GetFileAsByteArray(newFilePath)
                Dim fileInfo As New BE.CLS_FileAttachInfo With {.ProgramSec = "dbCONF_REPORTES", .IdSec = PolizaReportInfo.Id, .AttachDate = Now, .FileName = fileName, .FileData = fileContent}

                ReporteBAL.CleanReportFileAttach(PolizaReportInfo.Id)
                FileBAL.Save(fileInfo)

            End If

            Return PolizaReportInfo.Id

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function

    ''' <summary>
    ''' Income statement. The definition comes from CLS_SaldoBAL, with the same placeholder
    ''' parameters as the trial balance, and a caught exception yields 0.
    ''' </summary>
    Public Function VerificaEstadoResultados(ByVal ReportName As String, ByVal CuentasTableName As String, ByVal DeptosTableName As String, ByVal SaldosTableName As String, ByVal PolizasTableName As String) As Integer

        Try

            '1. Verificamos si el sistema tiene configurado el reporte 
            Dim SystemManagerBAL As New SPV.DefaultBooks.CLS_SaldoBAL
            ' The definition is fetched or created before any progress text is set for this
            ' report.
            Dim EstadoReportInfo As BE.CLS_ReportInfo = SystemManagerBAL.GetOrCreateEstadoResultadosReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            '2. Verificamos si tiene el RPT publicado
            If EstadoReportInfo.ActualizarPorChk Then

                SplashScreenManager.SetWaitFormDescription("Creamos el RPT Estado de Resultados...")
                Dim ReporteBAL As New SPV.CLS_ReportBAL
                Dim RPTFilePath As String = ReporteBAL.GetRPTFilePath(Application.StartupPath, EstadoReportInfo.Id)
                Dim RPTParameters As New Hashtable

                With RPTParameters
                    .Add("@MES", "0")
                    .Add("@DEPTO", "0")
                    .Add("@ANIO", "0")
                    .Add("@CUENTACONTABLE", "")
                End With

                'Publicamos el reporte en la BD del cliente
                SplashScreenManager.SetWaitFormDescription("Estado de Resultados...")

                Dim newFilePath As String = CreateNewRpt(RPTFilePath, RPTParameters, EstadoReportInfo.StoredProcedure)
                Dim fileName As String = EstadoReportInfo.StoredProcedure.Substring(8) + ".rpt"
                Dim FileBAL As New SPV.CLS_FileAttach
                Dim fileContent As Byte() = CLS_FileAccess.GetFileAsByteArray(newFilePath)
                Dim fileInfo As New BE.CLS_FileAttachInfo With {.ProgramSec = "dbCONF_REPORTES", .IdSec = EstadoReportInfo.Id, .AttachDate = Now, .FileName = fileName, .FileData = fileContent}

                ReporteBAL.CleanReportFileAttach(EstadoReportInfo.Id)
                FileBAL.Save(fileInfo)

            End If

            Return EstadoReportInfo.Id

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function

    ''' <summary>
    ''' Same flow, using the definition from GetOrCreateEstadoResultadosPorDeptoReport. It returns 0
    ''' after any exception.
    ''' </summary>
    Public Function VerificaEstadoResultadosPorDepto(ByVal ReportName As String, ByVal CuentasTableName As String, ByVal DeptosTableName As String, ByVal SaldosTableName As String, ByVal PolizasTableName As String) As Integer

        Try

            '1. Verificamos si el sistema tiene configurado el reporte 
            Dim SystemManagerBAL As New SPV.DefaultBooks.CLS_SaldoBAL
            Dim EstadoReportInfo As BE.CLS_ReportInfo = SystemManagerBAL.GetOrCreateEstadoResultadosPorDeptoReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            '2. Verificamos si tiene el RPT publicado
            SplashScreenManager.SetWaitFormDescription("Creado el RPT Estado de Resultados por Departamento...")
            If EstadoReportInfo.ActualizarPorChk Then

                Dim ReporteBAL As New SPV.CLS_ReportBAL
                Dim RPTFilePath As String = ReporteBAL.GetRPTFilePath(Application.StartupPath, EstadoReportInfo.Id)
                Dim RPTParameters As New Hashtable

                With RPTParameters
                    .Add("@MES", "0")
                    .Add("@DEPTO", "0")
                    .Add("@ANIO", "0")
                    ' This report and the balance sheet use a "@NIVEL" key in place of the account
                    ' key the trial balances use.
                    .Add("@NIVEL", "")
                End With

                'Publicamos el reporte en la BD del cliente
                SplashScreenManager.SetWaitFormDescription("Estado de Resultados por Depto...")

                Dim newFilePath As String = CreateNewRpt(RPTFilePath, RPTParameters, EstadoReportInfo.StoredProcedure)
                Dim fileName As String = EstadoReportInfo.StoredProcedure.Substring(8) + ".rpt"
                Dim FileBAL As New SPV.CLS_FileAttach
                Dim fileContent As Byte() = CLS_FileAccess.GetFileAsByteArray(newFilePath)
                Dim fileInfo As New BE.CLS_FileAttachInfo With {.ProgramSec = "dbCONF_REPORTES", .IdSec = EstadoReportInfo.Id, .AttachDate = Now, .FileName = fileName, .FileData = fileContent}

                ReporteBAL.CleanReportFileAttach(EstadoReportInfo.Id)
                FileBAL.Save(fileInfo)

            End If

            Return EstadoReportInfo.Id

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function

    ''' <summary>
    ''' Balance sheet. The definition comes from CLS_SaldoBAL, the parameter keys match the
    ''' by-department income statement, and a caught exception yields 0.
    ''' </summary>
    Public Function VerificaBalanceGeneral(ByVal ReportName As String, ByVal CuentasTableName As String, ByVal DeptosTableName As String, ByVal SaldosTableName As String, ByVal PolizasTableName As String) As Integer

        Try

            '1. Verificamos si el sistema tiene configurado el reporte 
            Dim SystemManagerBAL As New SPV.DefaultBooks.CLS_SaldoBAL
            ' Each call creates a new CLS_SaldoBAL instance, so no business-layer state carries
            ' over between reports.
            Dim BalanceReportInfo As BE.CLS_ReportInfo = SystemManagerBAL.GetOrCreateBalanceGeneralReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)


            '2. Verificamos si tiene el RPT publicado
            SplashScreenManager.SetWaitFormDescription("Creado el RPT Estado de Balance General...")
            If BalanceReportInfo.ActualizarPorChk Then

                Dim ReporteBAL As New SPV.CLS_ReportBAL
                Dim RPTFilePath As String = ReporteBAL.GetRPTFilePath(Application.StartupPath, BalanceReportInfo.Id)
                Dim RPTParameters As New Hashtable

                With RPTParameters
                    .Add("@MES", "0")
                    .Add("@DEPTO", "0")
                    .Add("@ANIO", "0")
                    .Add("@NIVEL", "")
                End With

                'Publicamos el reporte en la BD del cliente
                SplashScreenManager.SetWaitFormDescription("Balance General...")

                Dim newFilePath As String = CreateNewRpt(RPTFilePath, RPTParameters, BalanceReportInfo.StoredProcedure)
                Dim fileName As String = BalanceReportInfo.StoredProcedure.Substring(8) + ".rpt"
                Dim FileBAL As New SPV.CLS_FileAttach
                Dim fileContent As Byte() = CLS_FileAccess.GetFileAsByteArray(newFilePath)
                Dim fileInfo As New BE.CLS_FileAttachInfo With {.ProgramSec = "dbCONF_REPORTES", .IdSec = BalanceReportInfo.Id, .AttachDate = Now, .FileName = fileName, .FileData = fileContent}

                ReporteBAL.CleanReportFileAttach(BalanceReportInfo.Id)
                FileBAL.Save(fileInfo)

            End If

            Return BalanceReportInfo.Id

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function

    ''' <summary>
    ''' Detailed journal-by-date report. There is no Try, so any failure, including a null
    ''' SplashScreenManager or a procedure name shorter than eight characters, propagates to the
    ''' caller instead of becoming a message and 0.
    ''' </summary>
    Public Function VerificaPolizasPorFecha(ByVal ReportName As String, ByVal PolizasBookName As String, ByVal CuentasTableName As String, ByVal DeptoTableName As String, ByVal PolizasTableName As String, ByVal ClaveBusquedaTableName As String) As Integer

        '1. Verificamos si el sistema tiene configurado el reporte de Polizas por fecha
        Dim sys As New SPV.DefaultBooks.CLS_PolizaBAL(PolizasBookName)
        ' The Id of this definition is what VerificaReportes passes on to
        ' VerificaPolizasPorFechaResumido.
        Dim PolizaReportInfo As BE.CLS_ReportInfo = sys.GetOrCreatePolizasPorFechaReport(ReportName, PolizasBookName, CuentasTableName, DeptoTableName, PolizasTableName, ClaveBusquedaTableName)

        '2. Verificamos si tiene el RPT publicado
        If PolizaReportInfo.ActualizarPorChk Then

            SplashScreenManager.SetWaitFormDescription("Descargamos el RPT")
            Dim ReporteBAL As New SPV.CLS_ReportBAL
            Dim RPTFilePath As String = ReporteBAL.GetRPTFilePath(Application.StartupPath, PolizaReportInfo.Id)
            Dim RPTParameters As New Hashtable

            With RPTParameters
                ' The date-range keys differ from the period keys of the balance reports. Both are
                ' given empty placeholders.
                .Add("@INITIALDATE", "")
                .Add("@FINALDATE", "")
            End With

            'Publicamos el reporte en la BD del cliente
            SplashScreenManager.SetWaitFormDescription("Publicando reporte")
            Dim newFilePath As String = CreateNewRpt(RPTFilePath, RPTParameters, PolizaReportInfo.StoredProcedure)
            Dim fileName As String = PolizaReportInfo.StoredProcedure.Substring(8) + ".rpt"
            Dim FileBAL As New SPV.CLS_FileAttach
            Dim fileContent As Byte() = CLS_FileAccess.GetFileAsByteArray(newFilePath)
            Dim fileInfo As New BE.CLS_FileAttachInfo With {.ProgramSec = "dbCONF_REPORTES", .IdSec = PolizaReportInfo.Id, .AttachDate = Now, .FileName = fileName, .FileData = fileContent}

            ReporteBAL.CleanReportFileAttach(PolizaReportInfo.Id)
            FileBAL.Save(fileInfo)

        End If

        Return PolizaReportInfo.Id

    End Function

    ''' <summary>
    ''' Summarized journal report built on the detailed one. Like VerificaPolizasPorFecha it has no
    ''' Try, so exceptions reach the caller.
    ''' </summary>
    Public Function VerificaPolizasPorFechaResumido(ByVal ReportName As String, ByVal PolizasBookName As String, ByVal IdReportePolizasXFecha As Integer) As Integer


        '1. Verificamos si el sistema tiene configurado el reporte de Polizas por fecha
        Dim sys As New SPV.DefaultBooks.CLS_PolizaBAL(PolizasBookName)
        ' Only the report name and the detailed report's Id reach GetOrCreate. The book name is
        ' used solely to construct CLS_PolizaBAL.
        Dim PolizaReportInfo As BE.CLS_ReportInfo = sys.GetOrCreatePolizasPorFechaResumidoReport(ReportName, IdReportePolizasXFecha)

        '2. Verificamos si tiene el RPT publicado
        If PolizaReportInfo.ActualizarPorChk Then

            Dim ReporteBAL As New SPV.CLS_ReportBAL
            Dim RPTFilePath As String = ReporteBAL.GetRPTFilePath(Application.StartupPath, PolizaReportInfo.Id)
            Dim RPTParameters As New Hashtable

            With RPTParameters
                .Add("@INITIALDATE", "")
                .Add("@FINALDATE", "")
            End With

            'Publicamos el reporte en la BD del cliente
            SplashScreenManager.SetWaitFormDescription("Publicando reporte")
            ' No progress text is set before this point in this method, so the splash shows
            ' whatever VerificaReportes set for this report until the line above replaces it.
            Dim newFilePath As String = CreateNewRpt(RPTFilePath, RPTParameters, PolizaReportInfo.StoredProcedure)
            Dim fileName As String = PolizaReportInfo.StoredProcedure.Substring(8) + ".rpt"
            Dim fileContent As Byte() = CLS_FileAccess.GetFileAsByteArray(newFilePath)
            Dim fileInfo As New BE.CLS_FileAttachInfo With {.ProgramSec = "dbCONF_REPORTES", .IdSec = PolizaReportInfo.Id, .AttachDate = Now, .FileName = fileName, .FileData = fileContent}
            ReporteBAL.CleanReportFileAttach(PolizaReportInfo.Id)
            ' Creating FileBAL after the clean step does not change the order that matters here:
            ' clean first, then save.
            Dim FileBAL As New SPV.CLS_FileAttach
            FileBAL.Save(fileInfo)

        End If

        Return PolizaReportInfo.Id

    End Function

    Public Function VerificaAuxiliarMensual(ByVal ReportName As String, ByVal CuentasTableName As String, ByVal DeptosTableName As String, ByVal SaldosTableName As String, ByVal PolizasTableName As String) As Integer

        Dim SystemManagerBAL As New SPV.DefaultBooks.CLS_CuentaContableBAL
        Dim ReportDefinitionInfo As BE.CLS_ReportInfo = SystemManagerBAL.GetOrCreateAuxiliarMensualReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

        If ReportDefinitionInfo.ActualizarPorChk Then

            Dim ReporteBAL As New SPV.CLS_ReportBAL
            Dim RPTFilePath As String = ReporteBAL.GetRPTFilePath(Application.StartupPath, ReportDefinitionInfo.Id)
            Dim RPTParameters As New Hashtable

            With RPTParameters
                .Add("@MES", "")
                .Add("@ANIO", "")
                .Add("@CUENTA", "")
            End With

            'Publicamos el reporte en la BD del cliente
            SplashScreenManager.SetWaitFormDescription("Publicando reporte")
            ' A second instance is created and given this instance's SplashScreenManager.
            ' CreateNewRpt reads no instance members, so calling it on sist gives the same result
            ' as calling it on Me.
            Dim sist As New CLS_SistemasContables
            With sist
                .SplashScreenManager = Me.SplashScreenManager
                ' Inside this With block, the leading dot refers to sist, but the dotted names
                ' inside the object initializer on the later line bind to the new
                ' CLS_FileAttachInfo.
                Dim newFilePath As String = .CreateNewRpt(RPTFilePath, RPTParameters, ReportDefinitionInfo.StoredProcedure)
                Dim fileName As String = ReportDefinitionInfo.StoredProcedure.Substring(8) + ".rpt"
                Dim fileContent As Byte() = CLS_FileAccess.GetFileAsByteArray(newFilePath)
                Dim fileInfo As New BE.CLS_FileAttachInfo With {.ProgramSec = "dbCONF_REPORTES", .IdSec = ReportDefinitionInfo.Id, .AttachDate = Now, .FileName = fileName, .FileData = fileContent}
                ' ReporteBAL here is the outer local, not a member of sist, so the clean and save
                ' steps are the same as in the other Verifica methods.
                ReporteBAL.CleanReportFileAttach(ReportDefinitionInfo.Id)
                Dim FileBAL As New SPV.CLS_FileAttach
                FileBAL.Save(fileInfo)
            End With

        End If

        Return ReportDefinitionInfo.Id

    End Function

    ''' <summary>
    ''' Annual ledger. It mirrors VerificaAuxiliarMensual step for step, including the second
    ''' instance used only to call CreateNewRpt. It has no Try.
    ''' </summary>
    Public Function VerificaAuxiliarAnual(ByVal ReportName As String, ByVal CuentasTableName As String, ByVal DeptosTableName As String, ByVal SaldosTableName As String, ByVal PolizasTableName As String) As Integer

        Dim SystemManagerBAL As New SPV.DefaultBooks.CLS_CuentaContableBAL
        Dim ReportDefinitionInfo As BE.CLS_ReportInfo = SystemManagerBAL.GetOrCreateAuxiliarAnualReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

        If ReportDefinitionInfo.ActualizarPorChk Then

            Dim ReporteBAL As New SPV.CLS_ReportBAL
            Dim RPTFilePath As String = ReporteBAL.GetRPTFilePath(Application.StartupPath, ReportDefinitionInfo.Id)
            Dim RPTParameters As New Hashtable

            With RPTParameters
                .Add("@MES", "")
                .Add("@ANIO", "")
                .Add("@CUENTA", "")
            End With

            'Publicamos el reporte en la BD del cliente
            SplashScreenManager.SetWaitFormDescription("Publicando reporte")
            Dim sist As New CLS_SistemasContables
            With sist
                .SplashScreenManager = Me.SplashScreenManager
                ' Even though it is called on a different instance, the saved copy still lands in
                ' the application's RPT folder under the trimmed procedure name.
                Dim newFilePath As String = .CreateNewRpt(RPTFilePath, RPTParameters, ReportDefinitionInfo.StoredProcedure)
                Dim fileName As String = ReportDefinitionInfo.StoredProcedure.Substring(8) + ".rpt"
                Dim fileContent As Byte() = CLS_FileAccess.GetFileAsByteArray(newFilePath)
                Dim fileInfo As New BE.CLS_FileAttachInfo With {.ProgramSec = "dbCONF_REPORTES", .IdSec = ReportDefinitionInfo.Id, .AttachDate = Now, .FileName = fileName, .FileData = fileContent}
                ReporteBAL.CleanReportFileAttach(ReportDefinitionInfo.Id)
                Dim FileBAL As New SPV.CLS_FileAttach
                FileBAL.Save(fileInfo)
            End With

        End If

        Return ReportDefinitionInfo.Id

    End Function

    ''' <summary>
    ''' Loads the RPT at FilePath, points every table of the main report and its subreports at the
    ''' configured server and database, saves the result as StartupPath\RPT\&lt;name&gt;.rpt and
    ''' returns that path. Every failure is reported in a message box and yields Nothing. The
    ''' procedure-name trim here has to stay in step with the one the callers use for the attachment
    ''' name.
    ''' </summary>
    Public Function CreateNewRpt(FilePath As String, ReportParameters As Hashtable, Stp_name As String) As String

        ' The result stays Nothing unless SaveAs completes, so callers get either a written file's
        ' path or Nothing.
        Dim NewRptPath As String = Nothing

        Try

            ' A null or all-blank path skips loading entirely and ends in the message in the Else
            ' branch.
            If Not FilePath Is Nothing AndAlso FilePath.Trim <> "" Then

                Dim rptDocument As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                Try
                ' OpenReportByTempCopy makes Crystal work on a temporary copy, and the result is
                ' written to a separate path by SaveAs.
                rptDocument.Load(FilePath, CrystalDecisions.Shared.OpenReportMethod.OpenReportByTempCopy)

                Dim ConnInfo As New CrystalDecisions.Shared.ConnectionInfo
                With ConnInfo
                    ' Server, database and credentials all come from the global CONFIG values, so
                    ' every rebuilt report points at the same system database.
                    .ServerName = CONFIG.Server
                    .DatabaseName = CONFIG.DbSystem
                    .UserID = CONFIG.Username
                    .Password = CONFIG.Password
                    ' An empty or missing user name switches the connection to integrated Windows
                    ' authentication. Example: Username "" sets IntegratedSecurity to True.
                    .IntegratedSecurity = String.IsNullOrEmpty(.UserID)
                End With

                Dim db As CrystalDecisions.CrystalReports.Engine.Database = rptDocument.Database
                Dim tables As CrystalDecisions.CrystalReports.Engine.Tables = db.Tables

                ' Logon info is applied to each table before its Location is changed, so the new
                ' location is resolved with the configured connection.
                For Each table As CrystalDecisions.CrystalReports.Engine.Table In tables
                    Dim TableLogOn As CrystalDecisions.Shared.TableLogOnInfo = table.LogOnInfo
                    TableLogOn.ConnectionInfo = ConnInfo
                    table.ApplyLogOnInfo(TableLogOn)
                    ' Only a table whose location is exactly "usp_GetLofoFileData;1" keeps its own
                    ' procedure. That string has no dot, so LastIndexOf gives -1, Substring(0)
                    ' keeps it whole, and with DbSystem "Contab" the result is
                    ' "Contab.dbo.usp_GetLofoFileData;1".
                    If table.Location = "usp_GetLofoFileData;1" Then
                        table.Location = String.Format("{0}.dbo.{1}", ConnInfo.DatabaseName, table.Location.Substring(table.Location.LastIndexOf(".") + 1))
                    Else
                        ' Every other main-report table is bound to the report's own stored
                        ' procedure, so several tables end up on the same procedure. Example:
                        ' DbSystem "Contab" and Stp_name "abcdefghBalanza" give
                        ' "Contab.dbo.abcdefghBalanza".
                        table.Location = String.Format("{0}.dbo.{1}", ConnInfo.DatabaseName, Stp_name)
                    End If
                    ' Sets the server name once more on the table's current logon info, after
                    ' ApplyLogOnInfo and the Location change.
                    table.LogOnInfo.ConnectionInfo.ServerName = ConnInfo.ServerName
                Next

                ' Obtenemos las referencias a los subreportes, si los hay
                If rptDocument.Subreports.Count > 0 Then

                    ' Recorremos todos los subReportes del reporte principal
                    Dim i As Integer
                    ' The Count check above is redundant for the loop itself, since 0 To -1 runs
                    ' no iterations. The indexes run from 0 to Count - 1.
                    For i = 0 To rptDocument.Subreports.Count - 1

                        ' Obtenemos las tablas del reporte
                        ' Recorremos todas las tablas del reporte y ejecutamos la asignación
                        For Each table As CrystalDecisions.CrystalReports.Engine.Table In rptDocument.Subreports(i).Database.Tables
                            Dim TableLogOn As CrystalDecisions.Shared.TableLogOnInfo = table.LogOnInfo
                            TableLogOn.ConnectionInfo = ConnInfo
                            table.ApplyLogOnInfo(TableLogOn)
                            ' Subreport tables keep their own procedure names and only get a new
                            ' database prefix. Example: "Otra.dbo.spDetalle;1" becomes
                            ' "Contab.dbo.spDetalle;1", and a name without a dot is kept whole.
                            table.Location = String.Format("{0}.dbo.{1}", ConnInfo.DatabaseName, table.Location.Substring(table.Location.LastIndexOf(".") + 1))
                            table.LogOnInfo.ConnectionInfo.ServerName = ConnInfo.ServerName
                        Next
                    Next

                End If

                'Guardamos el reporte
                Dim Name As String = Stp_name.Substring(8)
                ' The file name drops the first eight characters of Stp_name, as the callers do. A
                ' null Stp_name or one shorter than eight characters throws here, before anything
                ' is saved.
                Dim LocalPath As String = String.Format("{0}\RPT\{1}.rpt", Application.StartupPath, Name)
                ' This is the only write. An exception here leaves NewRptPath as Nothing.
                rptDocument.SaveAs(LocalPath)
                NewRptPath = LocalPath
                Finally
                    ' The Finally block closes and disposes the document on every path, including
                    ' a failed load or save. The exception then continues to the outer Catch.
                    rptDocument.Close()
                    rptDocument.Dispose()
                End Try

            Else
                ' This is the only message without a prefix, and the function goes on to return
                ' Nothing.
                MessageBox.Show("LoadRPT: No recibí los parámetros completos.")
            End If

        Catch ex As Exception
            ' Any error in loading, rebinding or saving is shown with the "ModFunciones.LoadRPT"
            ' prefix and is not rethrown. Callers only see a Nothing result.
            MessageBox.Show(String.Format("ModFunciones.LoadRPT: {0}", ex.Message))
        End Try

        Return NewRptPath

    End Function

End Class
End Namespace
