' Registers a fixed set of built-in CRM reports in the eBook report store, creating each one only
' when it is missing. VerifyBaseReports runs every step in a fixed order, and each report step
' follows the same pattern. It looks the report up by its name constant, and if none is found it
' builds a report record whose SQL comes from CLS_BasicReportsDAL. It then attaches the list of
' prompts the user fills in before running the report, and saves both through CLS_ReportBAL. One
' step works on a database view rather than a report record. Reports that already exist are left
' exactly as stored.
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.DataLayer


Namespace CRM.BusinessLayer


    Public Class CLS_BasicReportsBAL

        ''' <summary>
        ''' Each of these names is the key passed to GetReport and stored as the report's Name, so
        ''' renaming a constant stops the matching Verify method from finding the stored report and
        ''' leads it to create a new one.
        ''' </summary>
        Public Const PendingActivitiesReportName As String = "ActividadesPendientes"


        Public Const CompletedActivitiesReportName As String = "ActividadesTerminadas"


        Public Const PendingsByExecutivesReportName As String = "PendientesxEjecutiva"

        Public Const CompaniesAndContactsReportName As String = "EmpresasyContactos"


        Public Const AllCompaniesReportName As String = "TodasEmpresas"

        Public Const CompaniesByExecutivesReportName As String = "EmpresasxEjecutiva"


        Public Const CompaniesByCoreBusinessReportName As String = "EmpresasxGiro"

        ''' <summary>
        ''' Returns True when every step finishes, and otherwise throws, so it never returns False.
        ''' The Integer results of the individual steps are discarded here.
        ''' </summary>
        Public Shared Function VerifyBaseReports() As Boolean
            Try
                ' The steps run strictly in this order. An exception in any step skips all later
                ' ones, so the reports after it are not checked on that run.
                Call VerifyPendingActivitiesReport()
                Call VerifyCompletedActivitiesReport()
                Call VerifyPendingsByExecutivesReport()
                ' The companies-and-contacts view step runs between the pending-by-executive
                ' report and the companies-and-contacts report. It is the only step that does not
                ' go through CLS_ReportBAL.
                Call VerifyCompanyContactsView()
                Call VerifyCompaniesAndContactsReport()
                Call VerifyAllCompaniesReport()
                Call VerifyCompaniesByExecutivesReport()
                Call VerifyCompaniesByCoreBusinessReport()

                Return True
            Catch ex As Exception
                ' Whatever the original exception type was, the caller receives a plain Exception
                ' whose message starts with this method's name, followed by the message of the
                ' step that failed.
                Dim errMessage As String = String.Format("CLS_BasicReports.VerifyBaseReports: {0}", ex.Message)
                Console.WriteLine(errMessage)
                Throw New Exception(errMessage)
            End Try
        End Function


        ''' <summary>
        ''' Creates the pending-activities report with a date-range prompt pair when it is missing.
        ''' It returns the result of ReportBal.Save when it creates the report. When the report
        ''' already exists, nothing is assigned to the return value, so the Integer function returns
        ''' its default of 0.
        ''' </summary>
        Public Shared Function VerifyPendingActivitiesReport() As Integer
            Dim ReportBal As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL

            Dim BookInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo = ReportBal.GetReport(PendingActivitiesReportName)

            ' A report counts as missing when GetReport returns Nothing or when it returns an
            ' object whose Id is zero or negative. In both cases a fresh record is built and
            ' saved.
            If (BookInfo Is Nothing OrElse BookInfo.Id <= 0) Then
                BookInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo
                With BookInfo
                    .Name = PendingActivitiesReportName
                    .Description = "Reporte de actividades pendientes por realizar."
                    .ReportType = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo.eReportType.BaseQuery
                    ' The SQL text is taken from the data layer only at creation time. Later edits
                    ' to that script therefore do not reach a report that is already stored.
                    .SQLStatement = CLS_BasicReportsDAL.GetPendingActivitiesReportScript
                End With

                ' The two prompts bound the date from both sides: ">=" with @FECHAINICIAL and "<="
                ' with @FECHAFINAL. Both use the FECHA field type.
                Dim Filters As New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo)
                Dim FilterInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo

                FilterInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo
                With FilterInfo
                    .CompareOperator = ">="
                    .FilterPrompt = "Fecha Inicial"
                    .FilterName = "@FECHAINICIAL"
                    .FieldType = "FECHA"
                End With
                Filters.Add(FilterInfo)


                FilterInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo
                With FilterInfo
                    .CompareOperator = "<="
                    .FilterPrompt = "Fecha FinalDate"
                    .FilterName = "@FECHAFINAL"
                    .FieldType = "FECHA"
                End With
                Filters.Add(FilterInfo)

                ' The report record and its prompt list are passed to Save together in one call,
                ' so the prompts are stored only when the report itself is being created.
                Return ReportBal.Save(BookInfo, Filters)

            Else

            End If

        End Function


        ''' <summary>
        ''' Creates the completed-activities report when it is missing. It uses the same
        ''' missing-check and the same default return of 0 for an existing report as the
        ''' pending-activities step. It adds an executive prompt ahead of the date pair, so the
        ''' prompts are stored in the order executive, start date, end date.
        ''' </summary>
        Public Shared Function VerifyCompletedActivitiesReport() As Integer
            Dim ReportBal As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL

            Dim BookInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo = ReportBal.GetReport(CompletedActivitiesReportName)

            If (BookInfo Is Nothing OrElse BookInfo.Id <= 0) Then
                BookInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo
                With BookInfo
                    .Name = CompletedActivitiesReportName
                    .Description = "Reporte de actividades terminadas por ejecutiva."
                    .ReportType = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo.eReportType.BaseQuery
                    .SQLStatement = CLS_BasicReportsDAL.GetCompletedActivitiesReportScript
                End With

                ' The passwords table is used only to supply the help source for the executive
                ' prompt. It is created only on the path that builds a new report.
                Dim PasswordTable As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasswordsTable()

                Dim Filters As New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo)
                Dim FilterInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo

                FilterInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo
                With FilterInfo
                    .CompareOperator = "="
                    .FilterPrompt = "Ejecutiva"
                    .FilterName = "@EJECUTIVA"
                    .FieldType = "TEXTO"
                    ' The executive prompt matches with "=" against text, and its lookup help
                    ' comes from GetOrCreateHelpByInitials. The help call is made only when the
                    ' report is being created.
                    .HelpId = PasswordTable.GetOrCreateHelpByInitials()
                End With
                Filters.Add(FilterInfo)

                FilterInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo
                With FilterInfo
                    .CompareOperator = ">="
                    .FilterPrompt = "Fecha Inicial"
                    .FilterName = "@FECHAINICIAL"
                    .FieldType = "FECHA"
                End With
                Filters.Add(FilterInfo)


                FilterInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo
                With FilterInfo
                    .CompareOperator = "<="
                    .FilterPrompt = "Fecha FinalDate"
                    .FilterName = "@FECHAFINAL"
                    .FieldType = "FECHA"
                End With
                Filters.Add(FilterInfo)

                Return ReportBal.Save(BookInfo, Filters)
            Else

            End If
        End Function


        ''' <summary>
        ''' Creates the pending-by-executive report when it is missing. It uses the same three
        ''' prompts in the same order as the completed-activities report: an "=" executive prompt
        ''' with help by initials, then the "&gt;=" and "&lt;=" date bounds.
        ''' </summary>
        Public Shared Function VerifyPendingsByExecutivesReport() As Integer
            Dim ReportBal As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL

            Dim BookInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo = ReportBal.GetReport(PendingsByExecutivesReportName)


            If (BookInfo Is Nothing OrElse BookInfo.Id <= 0) Then
                BookInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo
                With BookInfo
                    .Name = PendingsByExecutivesReportName
                    .Description = "Reporte de actividades pendientes por ejecutiva."
                    .ReportType = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo.eReportType.BaseQuery
                    .SQLStatement = CLS_BasicReportsDAL.GetPendingsByExecutivesReportScript
                End With

                Dim PasswordTable As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasswordsTable()

                Dim Filters As New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo)
                Dim FilterInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo


                FilterInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo
                With FilterInfo
                    .CompareOperator = "="
                    .FilterPrompt = "Ejecutiva"
                    .FilterName = "@EJECUTIVA"
                    .FieldType = "TEXTO"
                    .HelpId = PasswordTable.GetOrCreateHelpByInitials()
                End With
                Filters.Add(FilterInfo)

                FilterInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo
                With FilterInfo
                    .CompareOperator = ">="
                    .FilterPrompt = "Fecha Inicial"
                    .FilterName = "@FECHAINICIAL"
                    .FieldType = "FECHA"
                End With
                Filters.Add(FilterInfo)


                FilterInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo
                With FilterInfo
                    .CompareOperator = "<="
                    .FilterPrompt = "Fecha FinalDate"
                    .FilterName = "@FECHAFINAL"
                    .FieldType = "FECHA"
                End With
                Filters.Add(FilterInfo)


                Return ReportBal.Save(BookInfo, Filters)

            Else

            End If

        End Function

        ''' <summary>
        ''' Returns whatever integer CLS_BasicReportsDAL.GetCompanyContactsViewScript produces,
        ''' without building any report record. A failure is rethrown with this method's name at the
        ''' front of the message, and VerifyBaseReports then adds its own prefix in front of that.
        ''' </summary>
        Public Shared Function VerifyCompanyContactsView() As Integer
            Try
                Dim ViewResult As Integer = DataLayer.CLS_BasicReportsDAL.GetCompanyContactsViewScript()
                Return ViewResult
            Catch ex As Exception
                Dim errMessage As String = String.Format("CLS_BasicReports.VerifyCompanyContactsView: {0}", ex.Message)
                Console.WriteLine(errMessage)
                Throw New Exception(errMessage)
            End Try
        End Function

        ''' <summary>
        ''' Creates the companies-and-contacts report when it is missing. It returns 0 when the
        ''' report already exists.
        ''' </summary>
        Public Shared Function VerifyCompaniesAndContactsReport() As Integer
            Dim ReportBal As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL

            Dim BookInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo = ReportBal.GetReport(CompaniesAndContactsReportName)


            If (BookInfo Is Nothing OrElse BookInfo.Id <= 0) Then
                BookInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo
                With BookInfo
                    .Name = CompaniesAndContactsReportName
                    .Description = "Reporte de los contactos de las empresas."
                    .ReportType = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo.eReportType.BaseQuery
                    .SQLStatement = CLS_BasicReportsDAL.GetCompaniesAndContactsReportScript
                End With

                ' The prompt list is created but left empty, so the report is saved with no
                ' prompts and runs without asking the user for anything.
                Dim Filters As New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo)


                Return ReportBal.Save(BookInfo, Filters)

            Else

            End If

        End Function

        ''' <summary>
        ''' Creates the all-companies report when it is missing. Like the companies-and-contacts
        ''' report, it is saved with an empty prompt list and returns 0 when the report already
        ''' exists.
        ''' </summary>
        Public Shared Function VerifyAllCompaniesReport() As Integer
            Dim ReportBal As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL

            Dim BookInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo = ReportBal.GetReport(AllCompaniesReportName)


            If (BookInfo Is Nothing OrElse BookInfo.Id <= 0) Then
                BookInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo
                With BookInfo
                    .Name = AllCompaniesReportName
                    .Description = "Reporte de todas las empresas registradas."
                    .ReportType = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo.eReportType.BaseQuery
                    .SQLStatement = CLS_BasicReportsDAL.GetAllCompaniesReportScript
                End With

                Dim Filters As New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo)


                Return ReportBal.Save(BookInfo, Filters)
            Else

            End If

        End Function


        ''' <summary>
        ''' Creates the companies-by-executive report when it is missing. It has a single executive
        ''' prompt and returns 0 when the report already exists.
        ''' </summary>
        Public Shared Function VerifyCompaniesByExecutivesReport() As Integer
            Dim ReportBal As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL

            Dim BookInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo = ReportBal.GetReport(CompaniesByExecutivesReportName)

            If (BookInfo Is Nothing OrElse BookInfo.Id <= 0) Then
                BookInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo
                With BookInfo
                    .Name = CompaniesByExecutivesReportName
                    .Description = "Reporte de empresas por ejecutiva."
                    .ReportType = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo.eReportType.BaseQuery
                    .SQLStatement = CLS_BasicReportsDAL.GetCompaniesByExecutivesReportScript()
                End With

                Dim PasswordTable As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasswordsTable()

                Dim Filters As New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo)
                Dim FilterInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo

                FilterInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo
                With FilterInfo
                    ' Unlike the activity reports, this prompt compares with "like" rather than
                    ' "=". Its help source is the by-name lookup rather than the by-initials one,
                    ' so the value entered here is matched differently from the executive prompt
                    ' in the activity reports.
                    .CompareOperator = "like"
                    .FilterPrompt = "Ejecutiva"
                    .FilterName = "@EJECUTIVA"
                    .FieldType = "TEXTO"
                    .HelpId = PasswordTable.GetOrCreateHelpByName()
                End With
                Filters.Add(FilterInfo)


                Return ReportBal.Save(BookInfo, Filters)
            Else

            End If

        End Function

        Public Shared Function VerifyCompaniesByCoreBusinessReport() As Integer
            Dim ReportBal As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL

            Dim BookInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo = ReportBal.GetReport(CompaniesByCoreBusinessReportName)

            If (BookInfo Is Nothing OrElse BookInfo.Id <= 0) Then
                BookInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo
                With BookInfo
                    .Name = CompaniesByCoreBusinessReportName
                    .Description = "Reporte de empresas por giro."
                    .ReportType = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo.eReportType.BaseQuery
                    .SQLStatement = CLS_BasicReportsDAL.GetCompaniesByCoreBusinessReportScript()
                End With

                Dim PasswordTable As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasswordsTable()

                Dim Filters As New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo)
                Dim FilterInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo

                FilterInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo
                With FilterInfo
                    .CompareOperator = "="
                    .FilterPrompt = "Giro"
                    .FilterName = "@Giro"
                    .FieldType = "TEXTO"
                    ' The help source for this prompt comes from CLS_CoreBusiness_BAL rather than
                    ' from the passwords table used by the other prompts.
                    .HelpId = CLS_CoreBusiness_BAL.GetOrCreateHelp()
                End With
                Filters.Add(FilterInfo)

                Return ReportBal.Save(BookInfo, Filters)
            Else

            End If

        End Function

    End Class

End Namespace
