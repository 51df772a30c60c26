' Builds SQL text for CRM reports, and creates or alters the view that several of those reports
' read from. Most methods map book names to physical header tables through GetHeaderTableName,
' reject any empty result, and return a query string. That string carries named parameters
' (@FECHAINICIAL, @FECHAFINAL, @EJECUTIVA, @GIRO), which the caller must bind and execute.
' GetCompanyContactsViewScript is the exception: it runs its SQL directly on the system
' connection, creating or altering the view named by ViewName. The four view-based report scripts
' depend on that view, so it must exist before their SQL is executed.
Namespace CRM.DataLayer
Public Class CLS_BasicReportsDAL

    ''' <summary>
    ''' The view is named only here, so the existence check, the CREATE or ALTER statement and every
    ''' view-based report query stay in step. Changing this value does not rename a view that
    ''' already exists in the database.
    ''' </summary>
    Private Shared ViewName As String = "CompanyContactsView"

    ''' <summary>
    ''' Returns the Script used for the pending activities report
    ''' </summary>
    ''' <returns>Script</returns>
    ''' <remarks>
    ''' Created Date: 26/02/2019
    ''' </remarks>
    Public Shared Function GetPendingActivitiesReportScript() As String
        Try
            ' Each book name is resolved to its header table before any SQL is built. The checks
            ' below then raise an exception naming the missing book, so no query is ever built
            ' with an empty table name after FROM or JOIN.
            Dim ActivitiesTable As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("Agenda_Sistema")
            Dim UsersTable As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("TabPass_Sistema")
            Dim ClientTable As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("eClient")

            If String.IsNullOrEmpty(ActivitiesTable) Then
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", "Agenda_Sistema"))
            End If

            If String.IsNullOrEmpty(UsersTable) Then
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", "TabPass_Sistema"))
            End If

            If String.IsNullOrEmpty(ClientTable) Then
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", "eClient"))
            End If

            Dim sqlScript As New System.Text.StringBuilder

            With sqlScript
                ' TIEMPOINICIO pads the hour and the minute to two digits each. For example,
                ' HORAINICIO 9 and MINUTOSINICIO 5 give REPLICATE('0',1)+'9' + ':' +
                ' REPLICATE('0',1)+'5' = '09:05', while a value that already has two digits gets
                ' REPLICATE('0',0), an empty string. The CASE labels only statuses 1 and 2; any
                ' other status comes back as NULL.
                .AppendLine(String.Format("Select A.TIPOACTIVIDAD, A.COMENTARIO, EJ.NOMBREPW AS EJECUTIVA, A.FECHAINICIO, (REPLICATE('0', 2 - LEN(CONVERT(NVARCHAR, HORAINICIO))) + CONVERT(NVARCHAR, HORAINICIO) + ':' + REPLICATE('0', 2 - LEN(CONVERT(NVARCHAR, MINUTOSINICIO))) + CONVERT(NVARCHAR, MINUTOSINICIO)) AS TIEMPOINICIO, CASE A.ESTATUS WHEN 1 THEN 'PROGRAMADO' WHEN 2 THEN 'EN CURSO' END AS ESTATUS, E.{0} ", "NombreComercial"))
                .AppendLine(String.Format("from {0} A ", ActivitiesTable))
                ' Outer joins keep activities that have no matching user or client row. In that
                ' case EJECUTIVA or NombreComercial comes back as NULL rather than the activity
                ' being dropped.
                .AppendLine(String.Format("left outer join {0} EJ on (A.USUARIOASIGNADO = EJ.INICPW) ", UsersTable))
                .AppendLine(String.Format("left outer join {0} E on (A.IDHELP1 = E.{1}) ", ClientTable, "num_doc"))
                ' DATEADD(DD, DATEDIFF(DD, 0, x), 0) cuts a datetime back to midnight, so both the
                ' start date and the range bounds compare by calendar day. An activity at 17:30 on
                ' the final day still matches because @FECHAFINAL is also truncated. ESTATUS < 3
                ' keeps only unfinished activities, and NUM_DOC > 0 leaves out rows whose id is
                ' not positive.
                .AppendLine("where A.ESTATUS < 3 AND DATEADD(DD, DATEDIFF(DD, 0, A.FECHAINICIO), 0) BETWEEN DATEADD(DD, DATEDIFF(DD, 0, @FECHAINICIAL), 0) AND DATEADD(DD, DATEDIFF(DD, 0, @FECHAFINAL), 0) AND A.NUM_DOC > 0;")
            End With

            Return sqlScript.ToString()
        Catch ex As Exception
            ' Only the message text of the caught exception is carried into the new one, prefixed
            ' with the class and method name. It is also written to the console before being
            ' rethrown.
            Dim Message As String = String.Format("CLS_BasicReportsDAL.GetPendingActivitiesReportScript: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the Script used for the completed activities groupared by executives report
    ''' </summary>
    ''' <returns>Script</returns>
    ''' <remarks>
    ''' Created Date: 01/03/2019
    ''' </remarks>
    Public Shared Function GetCompletedActivitiesReportScript() As String
        Try
            Dim ActivitiesTable As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("Agenda_Sistema")
            Dim UsersTable As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("TabPass_Sistema")
            Dim ClientTable As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("eClient")

            If String.IsNullOrEmpty(ActivitiesTable) Then
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", "Agenda_Sistema"))
            End If

            If String.IsNullOrEmpty(UsersTable) Then
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", "TabPass_Sistema"))
            End If

            If String.IsNullOrEmpty(ClientTable) Then
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", "eClient"))
            End If

            Dim sqlScript As New System.Text.StringBuilder

            With sqlScript
                ' EJECUTIVA here is the raw USUARIOASIGNADO value, not a joined user name, and
                ' EMPRESA comes from AYUDA1. The status label can be a constant because the filter
                ' below admits only status 3.
                .AppendLine("SELECT NUM_DOC AS ID, TIPOACTIVIDAD, COMENTARIO,USUARIOASIGNADO AS EJECUTIVA, AYUDA1 AS EMPRESA, FECHATERMINACION, 'TERMINADO' AS ESTATUS")
                .AppendLine(String.Format("from {0} A ", ActivitiesTable))
                ' This matches the assigned user exactly and filters on the completion date, not
                ' the start date. Each side is truncated to midnight, so the whole of the last day
                ' in the range is included.
                .AppendLine("WHERE ESTATUS = 3 AND USUARIOASIGNADO = @EJECUTIVA AND DATEADD(DD, DATEDIFF(DD, 0, FECHATERMINACION), 0) BETWEEN DATEADD(DD, DATEDIFF(DD, 0, @FECHAINICIAL), 0) AND DATEADD(DD, DATEDIFF(DD, 0, @FECHAFINAL), 0) AND NUM_DOC > 0;")
            End With

            Return sqlScript.ToString()
        Catch ex As Exception
            Dim Message As String = String.Format("CLS_BasicReportsDAL.GetCompletedActivitiesReportScript: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the Script used for the pending by executive report
    ''' </summary>
    ''' <returns>Script</returns>
    ''' <remarks>
    ''' Created Date: 05/03/2019
    ''' </remarks>
    Public Shared Function GetPendingsByExecutivesReportScript() As String
        Try
            Dim ActivitiesTable As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("Agenda_Sistema")
            Dim UsersTable As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("TabPass_Sistema")
            Dim ClientTable As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("eClient")

            If String.IsNullOrEmpty(ActivitiesTable) Then
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", "Agenda_Sistema"))
            End If

            If String.IsNullOrEmpty(UsersTable) Then
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", "TabPass_Sistema"))
            End If

            If String.IsNullOrEmpty(ClientTable) Then
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", "eClient"))
            End If

            Dim sqlScript As New System.Text.StringBuilder

            With sqlScript
                ' This uses the same projection as the pending activities report, including the
                ' zero-padded start time and the status labels for 1 and 2.
                .AppendLine(String.Format("SELECT A.TIPOACTIVIDAD, A.COMENTARIO, EJ.NOMBREPW AS EJECUTIVA, A.FECHAINICIO, (REPLICATE('0', 2 - LEN(CONVERT(NVARCHAR, HORAINICIO))) + CONVERT(NVARCHAR, HORAINICIO) + ':' + REPLICATE('0', 2 - LEN(CONVERT(NVARCHAR, MINUTOSINICIO))) + CONVERT(NVARCHAR, MINUTOSINICIO)) AS TIEMPOINICIO, CASE A.ESTATUS WHEN 1 THEN 'PROGRAMADO' WHEN 2 THEN 'EN CURSO' END AS ESTATUS, E.{0} ", "NombreComercial"))
                .AppendLine(String.Format("from {0} A ", ActivitiesTable))
                .AppendLine(String.Format("LEFT OUTER JOIN {0} EJ ON (A.USUARIOASIGNADO = EJ.INICPW) ", UsersTable))
                .AppendLine(String.Format("LEFT OUTER JOIN {0} E ON (A.IDHELP1 = E.{1}) ", ClientTable, "num_doc"))
                ' This differs from the pending activities report only in the added exact match of
                ' USUARIOASIGNADO against @EJECUTIVA.
                .AppendLine("WHERE A.ESTATUS < 3 AND A.USUARIOASIGNADO = @EJECUTIVA AND DATEADD(DD, DATEDIFF(DD, 0, A.FECHAINICIO), 0) BETWEEN DATEADD(DD, DATEDIFF(DD, 0, @FECHAINICIAL), 0) AND DATEADD(DD, DATEDIFF(DD, 0, @FECHAFINAL), 0) AND A.NUM_DOC > 0;")
            End With

            Return sqlScript.ToString()
        Catch ex As Exception
            Dim Message As String = String.Format("CLS_BasicReportsDAL.GetPendingsByExecutivesReportScript: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the Script used for the company contacts view
    ''' </summary>
    ''' <returns>Script</returns>
    ''' <remarks>
    ''' Created Date: 06/03/2019
    ''' </remarks>
    Public Shared Function GetCompanyContactsViewScript() As String
        Try
            ' All five books feeding the view are resolved up front. The view cannot be defined if
            ' any one of them is missing.
            Dim CoreBusinessTable As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("iCRM_CoreBusiness")
            Dim UsersTable As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("TabPass_Sistema")
            Dim CustomerTable As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("eClient")
            Dim StateTable As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("eEstate")
            Dim ContactTable As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("eEndUser")

            If String.IsNullOrEmpty(CoreBusinessTable) Then
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", "iCRM_CoreBusiness"))
            End If

            If String.IsNullOrEmpty(UsersTable) Then
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", "TabPass_Sistema"))
            End If

            If String.IsNullOrEmpty(CustomerTable) Then
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", "eClient"))
            End If

            If String.IsNullOrEmpty(StateTable) Then
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", "eEstate"))
            End If

            If String.IsNullOrEmpty(ContactTable) Then
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", "eEndUser"))
            End If

            ' Build script
            Dim sqlScript As New System.Text.StringBuilder

            ' Validate if vista exists
            With sqlScript
                ' This returns 1 when no object with the view's name exists and 0 otherwise.
                ' SYSOBJECTS is searched by name only, so an object of any type with that name
                ' counts as existing.
                .AppendLine(String.Format("IF NOT EXISTS (SELECT NAME FROM SYSOBJECTS WHERE NAME = '{0}')", ViewName))
                .AppendLine("Select 1")
                .AppendLine("Else ")
                .AppendLine("Select 0")
            End With

            ' This check runs immediately on the system connection. Its result picks the DDL verb,
            ' so it must run before the view statement is built.
            Dim Validation As Integer = CInt(LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(sqlScript.ToString(), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString))

            Dim Instruccion As String

            ' Validation 1 means the view is missing and must be created. Any other value is taken
            ' to mean it exists and is altered in place, which keeps permissions on it.
            If Validation = 1 Then
                Instruccion = "Create View"
            Else
                Instruccion = "Alter View"
            End If

            ' A fresh builder is used so the existence check text does not end up in the view
            ' statement.
            sqlScript = New System.Text.StringBuilder

            With sqlScript
                ' With Validation = 1 this starts as "Create View dbo.CompanyContactsView AS". The
                ' aliases giro and ejecutiva are the columns the by-core-business and by-executive
                ' report filters use, and Clave is the sort key of the all-companies report.
                .AppendLine(String.Format("{0} dbo.{1} AS ", Instruccion, ViewName))
                .AppendLine(String.Format("SELECT E.{0}, E.{1}, E.{2}, ", "num_doc", "NombreComercial", "RFC"))
                ' The state name column is taken from DefaultBooks.State.NameField rather than
                ' hard-coded.
                .AppendLine(String.Format("E.{0}, G.{1} AS giro, ES.{2}, EJ.NOMBREPW AS ejecutiva, ", "RazonSocial", "CoreBusiness", LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State.NameField))
                .AppendLine(String.Format("E.{0}, C.{1} AS idcontacto, C.{2} AS nombrecontacto, ", "Clave", "num_doc", "Name"))
                .AppendLine(String.Format("C.{0} AS puestocontacto, C.{1} AS emailcontacto, ", "Position", "Email"))
                .AppendLine(String.Format("C.{0} AS telefonocontacto, C.{1} AS extensioncontacto, C.{2} ", "Telephone", "Extension", "IsWhoDecides"))
                .AppendLine(String.Format("FROM {0} E ", CustomerTable))
                .AppendLine(String.Format("LEFT OUTER JOIN {0} G ON E.{1} = G.{2} ", CoreBusinessTable, "CoreBusinessId", "num_doc"))
                .AppendLine(String.Format("LEFT OUTER JOIN {0} ES ON E.{1} = ES.{2} ", StateTable, "IdEstado", "NUM_DOC"))
                ' Users are joined here on TABPASS_ID, whereas the activity reports join users on
                ' INICPW.
                .AppendLine(String.Format("LEFT OUTER JOIN {0} EJ ON E.{1} = EJ.TABPASS_ID ", UsersTable, "ExecutiveId"))
                ' Companies are joined to contacts on ClientId. A company with three contacts
                ' yields three rows, and a company with none yields one row whose contact columns
                ' are NULL.
                .AppendLine(String.Format("LEFT OUTER JOIN {0} C ON E.{1} = C.{2} ", ContactTable, "num_doc", "ClientId"))
                .AppendLine(String.Format("WHERE (E.{0} > 0) ", "num_doc"))
            End With

            ' The DDL is executed here. What comes back is the value ExecuteNonQuery reports,
            ' converted to text, not the SQL.
            Return CStr(LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(sqlScript.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString))
        Catch ex As Exception
            Dim Message As String = String.Format("CLS_BasicReportsDAL.GetCompanyContactsViewScript: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the Script used for the companies and contacts report
    ''' </summary>
    ''' <returns>Script</returns>
    ''' <remarks>
    ''' Created Date: 07/03/2019
    ''' </remarks>
    Public Shared Function GetCompaniesAndContactsReportScript() As String
        Try
            Dim ActivitiesTable As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("Agenda_Sistema")
            Dim UsersTable As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("TabPass_Sistema")
            Dim ClientTable As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("eClient")

            If String.IsNullOrEmpty(ActivitiesTable) Then
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", "Agenda_Sistema"))
            End If

            If String.IsNullOrEmpty(UsersTable) Then
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", "TabPass_Sistema"))
            End If

            If String.IsNullOrEmpty(ClientTable) Then
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", "eClient"))
            End If

            Dim sqlScript As New System.Text.StringBuilder

            With sqlScript
                ' This reads every column from the view built by GetCompanyContactsViewScript, so
                ' one row is returned per company and contact pair.
                .AppendLine("SELECT * ")
                .AppendLine(String.Format("FROM {0} A ", ViewName))
            End With

            Return sqlScript.ToString()
        Catch ex As Exception
            Dim Message As String = String.Format("CLS_BasicReportsDAL.GetCompaniesAndContactsReportScript: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the Script used for the all companies report
    ''' </summary>
    ''' <returns>Script</returns>
    ''' <remarks>
    ''' Created Date: 08/03/2019
    ''' </remarks>
    Public Shared Function GetAllCompaniesReportScript() As String
        Try
            Dim sqlScript As New System.Text.StringBuilder
            With sqlScript
                .AppendLine("SELECT * ")
                .AppendLine(String.Format("FROM {0} A ", ViewName))
                ' Rows come back sorted by the company's Clave column.
                .AppendLine(String.Format("ORDER BY {0} ", "Clave"))
            End With

            Return sqlScript.ToString()
        Catch ex As Exception
            Dim Message As String = String.Format("CLS_BasicReportsDAL.GetAllCompaniesReportScript: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the Script used for the companies by executives report
    ''' </summary>
    ''' <returns>Script</returns>
    ''' <remarks>
    ''' Created Date: 08/03/2019
    ''' </remarks>
    Public Shared Function GetCompaniesByExecutivesReportScript() As String
        Try
            Dim sqlScript As New System.Text.StringBuilder
            With sqlScript
                .AppendLine("SELECT * ")
                .AppendLine(String.Format("FROM {0} A ", ViewName))
                ' The wildcards on both sides make this a substring match on the executive's name:
                ' @EJECUTIVA 'LO' matches any name that contains 'LO'. An empty parameter matches
                ' every row whose ejecutiva is not NULL, and rows with a NULL ejecutiva never
                ' match.
                .AppendLine("WHERE EJECUTIVA LIKE '%' + @EJECUTIVA + '%';")
            End With

            Return sqlScript.ToString()
        Catch ex As Exception
            Dim Message As String = String.Format("CLS_BasicReportsDAL.GetCompaniesByExecutivesReportScript: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the Script used for the companies by core business report
    ''' </summary>
    ''' <returns>Script</returns>
    ''' <remarks>
    ''' Created Date: 12/03/2019
    ''' </remarks>
    Public Shared Function GetCompaniesByCoreBusinessReportScript() As String
        Try
            Dim sqlScript As New System.Text.StringBuilder
            With sqlScript
                .AppendLine("SELECT * ")
                .AppendLine(String.Format("FROM {0} A ", ViewName))
                ' This is an exact match on the core-business name. Companies without a core
                ' business have a NULL giro and never match.
                .AppendLine("WHERE GIRO = @GIRO")
            End With

            Return sqlScript.ToString()
        Catch ex As Exception
            Dim Message As String = String.Format("CLS_BasicReportsDAL.GetCompaniesByCoreBusinessReportScript: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

End Class
End Namespace
