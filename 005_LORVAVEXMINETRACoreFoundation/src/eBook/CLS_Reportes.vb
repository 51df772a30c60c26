' Loads, saves and soft-deletes report definitions kept in the dbCONF_REPORTES table, and
' generates the SQL Server stored procedure that a report runs. An instance built with an ID pulls
' its row through getReportConf into the private fields. Save sends those fields back as an INSERT
' when the ID is 0 and as an UPDATE otherwise, splitting each of the two long text fields across
' three columns. Shared helpers list active non-dashboard reports, mark a report deleted, check
' whether a name is taken and find a report by its TABLERO value. Database and load errors are
' shown in a MessageBox, and the method then returns its default value instead of throwing.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL
Imports System.Data
Imports System.Data.SqlClient

Namespace eBook
Public Class CLS_Reportes
    ''' <summary>
    ''' Prefix joined to a report name by the Nombre setter and by createStoredProcedure; for
    ''' example, the name VENTAS yields usp_RPT_VENTAS.
    ''' </summary>
    Public Const spBaseName As String = "usp_RPT_"

    ''' <summary>
    ''' Filled on the first successful dtVariables call and kept for the life of the instance.
    ''' </summary>
    Private m_dtVariables As DataTable

    Private id_ As Integer = 0
    Private nombre_ As String = ""
    Private cadena_ As String = ""
    Private basico_ As Boolean = False
    Private sentenciasql_ As String = ""
    ''' <summary>
    ''' This default of 1 survives LoadReport when the REPORTEX column is NULL.
    ''' </summary>
    Private reportex_ As Integer = 1
    ''' <summary>
    ''' Stays 0 when the TABLERO column is NULL; getAllReports lists only rows whose TABLERO is NULL
    ''' or 0.
    ''' </summary>
    Private tablero_ As Integer = 0
    Private storedproc_ As String = ""
    ''' <summary>
    ''' Insert always writes 'A' and Update never writes this field, so a change made here is not
    ''' stored; only the shared deletelog changes the stored status, setting it to 'D'.
    ''' </summary>
    Private m_estatus As String = "A"
    Private m_commontemplate As Boolean = False

    ''' <summary>
    ''' Leaves every field at its default with Id 0, so Save on this instance inserts a new row.
    ''' </summary>
    Public Sub New()

    End Sub


    ''' <summary>
    ''' Reads the row for idReporte at once; if the row is missing or the read fails, a message is
    ''' shown and every field except Id keeps its default.
    ''' </summary>
    Public Sub New(idReporte As Integer)
        id_ = idReporte
        LoadReport()
    End Sub


    Public Property Id() As Integer
        Get
            Return id_
        End Get
        Set
            id_ = Value
        End Set
    End Property

    Public Property Nombre() As String
        Get
            Return nombre_
        End Get
        Set
            nombre_ = Value
            ' Setting the name also rewrites StoredProcedure to the prefix plus the untrimmed
            ' name, so assign StoredProcedure after Nombre if a different value is wanted.
            storedproc_ = spBaseName + nombre_
        End Set
    End Property
    Public Property Cadena() As String
        Get
            Return cadena_
        End Get
        Set
            cadena_ = Value
        End Set
    End Property

    Public Property Basico() As Boolean
        Get
            Return basico_
        End Get
        Set
            basico_ = Value
        End Set
    End Property

    Public Property SentenciaSql() As String
        Get
            Return sentenciasql_
        End Get
        Set
            sentenciasql_ = Value
        End Set
    End Property


    Public Property ReporteX() As Integer
        Get
            Return reportex_
        End Get
        Set
            reportex_ = Value
        End Set
    End Property


    Public Property Tablero() As Integer
        Get
            Return tablero_
        End Get
        Set
            tablero_ = Value
        End Set
    End Property

    Public Property StoredProcedure() As String
        Get
            Return storedproc_
        End Get
        Set
            storedproc_ = Value
        End Set
    End Property


    Public Property Estatus() As String
        Get
            Return m_estatus
        End Get
        Set
            m_estatus = Value
        End Set
    End Property

    Public Property CommonTemplate As Boolean
        Get
            Return m_commontemplate
        End Get
        Set(value As Boolean)
            m_commontemplate = value
        End Set
    End Property

    ''' <summary>
    ''' Copies the first row from getReportConf into the fields. The CADENA parts are trimmed and
    ''' joined, and the SENTENCIASQL parts are joined untrimmed, rebuilding the values that Insert
    ''' and Update split into 4000-character columns.
    ''' </summary>
    Private Sub LoadReport()
        Dim dt As DataTable
        Try
            dt = getReportConf(id_)
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                nombre_ = dt.Rows(0)("NOMBRE").ToString().Trim()
                cadena_ = dt.Rows(0)("CADENA").ToString().Trim() + dt.Rows(0)("CADENA2").ToString().Trim() + dt.Rows(0)("CADENA3").ToString().Trim()
                ' A NULL or 0 BASICO gives False; any other value gives True.
                basico_ = IIf(IsDBNull(dt.Rows(0)("BASICO")) OrElse dt.Rows(0)("BASICO") = 0, False, True)
                sentenciasql_ = dt.Rows(0)("SENTENCIASQL").ToString() + dt.Rows(0)("SENTENCIASQL2").ToString() + dt.Rows(0)("SENTENCIASQL3").ToString()
                ' REPORTEX and TABLERO replace their defaults only when the column is not NULL.
                If Not IsDBNull(dt.Rows(0)("REPORTEX")) Then reportex_ = CInt(dt.Rows(0)("REPORTEX"))
                If Not IsDBNull(dt.Rows(0)("TABLERO")) Then tablero_ = CInt(dt.Rows(0)("TABLERO"))
                storedproc_ = dt.Rows(0)("STOREDPROC").ToString().Trim()
                m_estatus = dt.Rows(0)("ESTATUS").ToString().Trim()
                If Not IsDBNull(dt.Rows(0)("COMMON_TEMPLATE")) Then m_commontemplate = dt.Rows(0)("COMMON_TEMPLATE")
            Else
                System.Windows.Forms.MessageBox.Show("No pude obtener los datos del reporte", "Información", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en la función CLS_REPORTES.LoadReport" + ex.TargetSite.Name + "): " + ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Chooses INSERT when Id is 0 and UPDATE otherwise. The identity returned by an insert is not
    ''' written back to Id, so the caller must set Id before a later Save can update that row.
    ''' </summary>
    Public Function Save() As Integer
        If id_ = 0 Then
            Return Insert()
        Else
            Return Update()
        End If
    End Function

    ''' <summary>
    ''' Returns the new row's identity, or 0 when the name, layout or query text is blank or the
    ''' statement fails. Status is always written as 'A', and StoredProcedure is not written.
    ''' </summary>
    Private Function Insert() As Integer
        Dim actualizado As Integer
        Dim cadena1 As String = ""
        Dim cadena2 As String = ""
        Dim cadena3 As String = ""
        Dim sLine1 As String = ""
        Dim sLine2 As String = ""
        Dim sLine3 As String = ""


        Try
            If cadena_.Trim <> String.Empty AndAlso sentenciasql_.Trim <> String.Empty AndAlso nombre_.Trim <> String.Empty Then

                ' Mid returns an empty string past the end of the text, so each value is cut into
                ' up to three 4000-character columns: a 9500-character string gives parts of 4000,
                ' 4000 and 1500 characters, and anything past 12000 characters is not stored.
                cadena1 = Mid(cadena_, 1, 4000)
                cadena2 = Mid(cadena_, 4001, 4000)
                cadena3 = Mid(cadena_, 8001, 4000)

                sLine1 = Mid(sentenciasql_, 1, 4000)
                sLine2 = Mid(sentenciasql_, 4001, 4000)
                sLine3 = Mid(sentenciasql_, 8001, 4000)

                Dim strSql As String = "INSERT INTO dbCONF_REPORTES (NOMBRE, CADENA, CADENA2, CADENA3, BASICO, SENTENCIASQL, SENTENCIASQL2, SENTENCIASQL3, REPORTEX, TABLERO, ESTATUS, COMMON_TEMPLATE) " & _
                                       "VALUES('" & sqlEscape(nombre_) & "', '" & sqlEscape(cadena1) & "', '" & sqlEscape(cadena2) & "', '" & sqlEscape(cadena3) & "', " & IIf(basico_, 1, 0) & ", '" & sqlEscape(sLine1) & "', '" & sqlEscape(sLine2) & "', '" & sqlEscape(sLine3) & "', " & reportex_ & ", " & tablero_ & ", 'A', " & IIf(m_commontemplate, 1, 0) & ") ;" & vbNewLine & _
                                       "select @@identity as nIdentity;" & vbNewLine


                ' The batch ends with select @@identity, so the scalar is the ID of the row just
                ' inserted.
                actualizado = CInt(DataAccess.SqlHelper.ExecuteScalar(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK))

                Return actualizado
            Else
                Exit Function
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en la función CLS_Reportes.Insert(" + ex.TargetSite.Name + "): " + ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Function

    Private Function Update() As Integer
        Dim actualizado As Integer
        Dim cadena1 As String = ""
        Dim cadena2 As String = ""
        Dim cadena3 As String = ""
        Dim sLine1 As String = ""
        Dim sLine2 As String = ""
        Dim sLine3 As String = ""


        Try
            If cadena_.Trim <> String.Empty AndAlso sentenciasql_.Trim <> String.Empty AndAlso nombre_.Trim <> String.Empty Then

                cadena1 = Mid(cadena_, 1, 4000)
                cadena2 = Mid(cadena_, 4001, 4000)
                cadena3 = Mid(cadena_, 8001, 4000)

                sLine1 = Mid(sentenciasql_, 1, 4000)
                sLine2 = Mid(sentenciasql_, 4001, 4000)
                sLine3 = Mid(sentenciasql_, 8001, 4000)


                Dim strSql As String = "UPDATE dbCONF_REPORTES SET NOMBRE = '" & sqlEscape(nombre_) & "', CADENA = '" & sqlEscape(cadena1) & "', CADENA2 = '" & sqlEscape(cadena2) & "', CADENA3 = '" & sqlEscape(cadena3) & "', SENTENCIASQL = '" & sqlEscape(sLine1) & "', SENTENCIASQL2 = '" & sqlEscape(sLine2) & "', SENTENCIASQL3 = '" & sqlEscape(sLine3) & "', BASICO = " & IIf(basico_, 1, 0) & ", TABLERO = " & tablero_ & ", COMMON_TEMPLATE = " & IIf(m_commontemplate, 1, 0) & " WHERE ID = " & CStr(id_) & " ; " & vbNewLine &
                                       "select @@rowcount as actualizado; " + vbNewLine

                actualizado = CInt(DataAccess.SqlHelper.ExecuteScalar(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK))

                Return actualizado
            Else
                Exit Function
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en la función CLS_Reportes.Insert(" + ex.TargetSite.Name + "): " + ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Passes the work to the shared deletelog when Id is positive; otherwise it shows a notice and
    ''' changes nothing.
    ''' </summary>
    Public Function deletelog() As Integer
        Try
            If id_ > 0 Then
                Return CLS_Reportes.deletelog(id_)
            Else
                System.Windows.Forms.MessageBox.Show("Debe indicar el id del reporte a eliminar", "Importante", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en la función deletelog(" + ex.TargetSite.Name + "): " + ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Returns the dbconf_variablesx rows whose id_conf is this report's Id. The first result is
    ''' cached, so later calls return it even if Id has changed. After a failed query the cache
    ''' stays empty and Nothing is returned, so the next call queries again.
    ''' </summary>
    Public Function dtVariables() As DataTable
        Dim dt As DataTable = Nothing
        Try

            If m_dtVariables Is Nothing Then
                Dim strSql As String = "select * from dbconf_variablesx where id_conf = " & CStr(id_)
                m_dtVariables = DataAccess.SqlHelper.ExecuteDatatable(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK)
            End If
            dt = m_dtVariables
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en la función CLS_Reportes.dtVariables(" + ex.TargetSite.Name + "): " + ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
        Return dt
    End Function


    ''' <summary>
    ''' Returns a table with the matching row, an empty table when no row has that ID, or Nothing
    ''' after an error. The connection is disposed in Finally whether or not the fill succeeds.
    ''' </summary>
    Public Shared Function getReportConf(IdReporte As Integer) As DataTable
        Dim strSql As String
        Dim sqlConn As SqlConnection = Nothing
        Dim sqlCmd As SqlCommand
        Dim sqlDa As SqlDataAdapter
        Dim dtx As DataTable = New DataTable

        getReportConf = Nothing

        Try
            strSql = "SELECT * FROM dbCONF_REPORTES WHERE ID = " & CStr(IdReporte)

            sqlConn = New SqlClient.SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
            sqlConn.Open()

            sqlCmd = New SqlClient.SqlCommand
            sqlCmd.Connection = sqlConn
            sqlCmd.CommandType = System.Data.CommandType.Text
            sqlCmd.CommandText = strSql

            sqlDa = New SqlClient.SqlDataAdapter(sqlCmd)
            sqlDa.Fill(dtx)

            getReportConf = dtx

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en la función getReportConf(" + ex.TargetSite.Name + "): " + ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        Finally
            If sqlConn IsNot Nothing Then sqlConn.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Lists ID and NOMBRE for every report whose status is not 'D' and whose TABLERO is NULL or 0;
    ''' returns Nothing after an error.
    ''' </summary>
    Public Shared Function getAllReports() As DataTable
        Dim strSql As String
        Dim sqlConn As SqlConnection = Nothing
        Dim sqlCmd As SqlCommand
        Dim sqlDa As SqlDataAdapter
        Dim dtx As DataTable = New DataTable

        getAllReports = Nothing

        Try
            strSql = "SELECT ID, NOMBRE FROM dbCONF_REPORTES WHERE ESTATUS <> 'D' AND (TABLERO IS NULL OR TABLERO = 0)"

            sqlConn = New SqlClient.SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
            sqlConn.Open()

            sqlCmd = New SqlClient.SqlCommand
            sqlCmd.Connection = sqlConn
            sqlCmd.CommandType = System.Data.CommandType.Text
            sqlCmd.CommandText = strSql

            sqlDa = New SqlClient.SqlDataAdapter(sqlCmd)
            sqlDa.Fill(dtx)

            getAllReports = dtx

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en la función CLS_Reportes.GetAllReports(" + ex.TargetSite.Name + "): " + ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        Finally
            If sqlConn IsNot Nothing Then sqlConn.Dispose()
        End Try
    End Function


    Public Shared Function deletelog(idReporte As Integer) As Integer
        Dim ActualRecord As Integer
        Try
            If idReporte > 0 Then
                Dim strSql As String = "UPDATE dbCONF_REPORTES SET ESTATUS = 'D' WHERE ID = " + CStr(idReporte) & "; SELECT @@ROWCOUNT"
                ActualRecord = CInt(DataAccess.SqlHelper.ExecuteScalar(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK))
                deletelog = ActualRecord
            Else
                System.Windows.Forms.MessageBox.Show("Debe indicar el id del reporte a eliminar", "Importante", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en la función deletelog(" + ex.TargetSite.Name + "): " + ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Function


    ''' <summary>
    ''' Creates or replaces a stored procedure whose body is ReportQuery, and returns its name, or
    ''' an empty string after an error. The name is the prefix plus the trimmed, upper-cased report
    ''' name, followed by an underscore and the trimmed login when one is given: ' ventas ' with
    ''' login 'ab' gives usp_RPT_VENTAS_ab.
    ''' </summary>
    Public Shared Function createStoredProcedure(ReportName As String, ReportQuery As String, Login As String) As String
        Dim sLogin As String = ""
        Dim rtn As Integer = 0
        createStoredProcedure = ""

        Dim sName As String = ""
        Dim dtv As DataTable
        Dim strSql As String = ""
        Dim modified As Boolean
        Dim strStore As String = ""

        Try
            sName = spBaseName + ReportName.Trim.ToUpper

            If Login.Trim <> String.Empty Then
                sLogin = Login
                sName = sName + "_" + sLogin.Trim
            End If

            ' Every # character is removed from the query before it becomes the procedure body.
            strStore = Replace(ReportQuery.Trim, "#", "")

            ' Left empty, so the generated procedure declares no parameters.
            Dim strHeaderDeclarations As String = ""

            'Verificar si el stored procedure ya existe, de ser así, lo reemplazaremos
            Dim strValidaSP As String = "if exists (select * from dbo.sysobjects where id = object_id(N'[dbo]." & quoteIdentifier(sName).Replace("'", "''") & "') and OBJECTPROPERTY(id, N'IsProcedure') = 1)" + vbCrLf
            strValidaSP += "SELECT 1 AS RESPUESTA;"

            ' The check returns a row only when a procedure with this name already exists in dbo,
            ' which selects ALTER; no row selects CREATE. The bracketed name sits inside an N'...'
            ' literal, so its single quotes are doubled after quoteIdentifier has escaped the
            ' brackets.
            dtv = DataAccess.SqlHelper.ExecuteDatatable(strValidaSP, [GLOBAL].CONFIG.CONN_STRING_BOOK)
            Dim strDeclare As String

            If Not dtv Is Nothing AndAlso dtv.Rows.Count > 0 Then
                strDeclare = "ALTER PROCEDURE [dbo]." & quoteIdentifier(sName) & " " + vbCrLf
                modified = True
            Else
                strDeclare = "CREATE PROCEDURE [dbo]." & quoteIdentifier(sName) & " " + vbCrLf
                modified = False
            End If

            ' These header lines are T-SQL comments stored with the procedure, stamped with the
            ' current date and time.
            strSql = "-- Author:" & vbTab & vbTab & "Ing. Mario Lopez" & vbCrLf
            strSql += "-- Create date: " + CStr(Now) + vbCrLf
            strSql += "-- Description:" & vbTab & "Query Reporteador" & vbCrLf
            strSql += "-- Clase/Modulo: RPT_REPORTEADOR" & vbCrLf
            strSql += "-- =============================================" & vbCrLf

            strSql += strDeclare

            strSql += strHeaderDeclarations + vbCrLf

            strSql += "AS" & vbCrLf
            strSql += "BEGIN" & vbCrLf

            strSql += strStore + vbCrLf

            strSql += vbCrLf
            strSql += "END" & vbCrLf

            ' The whole CREATE or ALTER text is sent as a single batch.
            rtn = DataAccess.SqlHelper.ExecuteNonQuery(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK)

            createStoredProcedure = sName
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en la función createStoredProcedure(" + ex.TargetSite.Name + "): " + ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Function


    ''' <summary>
    ''' Wraps a name in brackets and doubles any closing bracket inside it, so a]b becomes [a]]b].
    ''' </summary>
    Private Shared Function quoteIdentifier(name As String) As String
        Return "[" & name.Replace("]", "]]") & "]"
    End Function


    ''' <summary>
    ''' True when an active report with that exact name exists. With isWS False only rows whose
    ''' TABLERO is 0 count, and with isWS True only rows whose TABLERO is above 0, so rows with a
    ''' NULL TABLERO match neither. Returns False after an error.
    ''' </summary>
    Public Shared Function validateExistingReport(ReportName As String, isWS As Boolean) As Boolean
        Try
            Dim strSql As String
            If Not isWS Then
                strSql = "if exists(select nombre from dbConf_reportes where nombre = '" + sqlEscape(ReportName) & "' and estatus = 'A' and tablero = 0) select 1; else select 0;"
            Else
                strSql = "if exists(select nombre from dbConf_reportes where nombre = '" + sqlEscape(ReportName) & "' and estatus = 'A' and tablero > 0) select 1; else select 0;"
            End If

            Dim rsp As Integer = CInt(DataAccess.SqlHelper.ExecuteScalar(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK))

            If rsp = 1 Then
                validateExistingReport = True
            Else
                validateExistingReport = False
            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en la función CLS_Reportes.validateExistingReport(" + ex.TargetSite.Name + "): " + ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Function


    ''' <summary>
    ''' Loads the report whose TABLERO equals cve_bloq, using the first ID the query returns.
    ''' Returns Nothing when that ID is 0 or below, or after an error.
    ''' </summary>
    Public Shared Function findByWS(cve_bloq As Integer) As CLS_Reportes
        findByWS = Nothing
        Dim rpt As CLS_Reportes
        Try
            Dim strSql As String = "select id from dbconf_reportes where tablero = " & CStr(cve_bloq)

            Dim rpt_id As Integer = CInt(DataAccess.SqlHelper.ExecuteScalar(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK))

            If rpt_id > 0 Then
                rpt = New CLS_Reportes(rpt_id)
                findByWS = rpt
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en la función CLS_Reportes.findByWS(" + ex.TargetSite.Name + "): " + ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Function

End Class
End Namespace
