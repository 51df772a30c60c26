' Reads a general configuration table to get a project id and path, turns that id into a database
' connection string, and then queries that project's database for grouped document ids or for the
' NUM_DOC of a given UUID. GetIdZalrevikProject and GetPathZalrevikProject use the instance
' ConnectionString, which the constructor copies from CONFIG.SystemConnectionString or the caller
' sets. GetIdsXMLsAgrupados and IdGudardata instead take the connection string as a parameter,
' such as the one GetStringConexionZalrevik builds. UpdateIdZalrevik writes on
' CONFIG.SystemConnectionString regardless of the instance string. Each query method rethrows
' failures as a new Exception built from the original message, so the inner exception and its type
' are not kept.
Imports System
Imports System.Text
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.GLOBAL

Imports LORVAVEX.EVRERA.Mensajes

Namespace eBook.BusinessLayer.DefaultBooks
    Public Class CLS_ContabilidadElectronicaSINFbal
        ''' <summary>
        ''' IdGudardata passes this book name to CLS_Book.GetBook on the project connection; because
        ''' it is Public Const, other classes can read it too.
        ''' </summary>
        Public Const m_BookName As String = "gMaestra"
        Private HeaderTableName As String = ""

        Private m_ConnectionString As String
        Public Sub New()
            ' A blank system string leaves ConnectionString as Nothing, so the caller must set it
            ' before calling GetIdZalrevikProject or GetPathZalrevikProject.
            If Not String.IsNullOrWhiteSpace(CONFIG.SystemConnectionString) Then
                Me.ConnectionString = CONFIG.SystemConnectionString
            End If
        End Sub
        Public Property ConnectionString As String
            Get
                Return m_ConnectionString
            End Get
            Set(value As String)
                m_ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Returns 0 when the configuration table is unknown, has no row with NUM_DOC above zero,
        ''' or IdProyectoZalrevik is null. Only the first matching row is read.
        ''' </summary>
        Public Function GetIdZalrevikProject() As Integer
            Dim IdZalrevikProject As Integer = 0

            Try

                Dim Epolizag As New DataLayer.CLS_MAESTRA
                'Asignamos la cadena de conexión default seleccionado
                Epolizag.ConnectionString = Me.m_ConnectionString


                ' CLS_MAESTRA resolves the table name for the "eConfigGral" book on the same
                ' connection. An empty or Nothing result skips the query, and the method returns
                ' 0.
                Dim MaestraTable As String = Epolizag.GetHeaderTableName("eConfigGral")

                If Not String.IsNullOrEmpty(MaestraTable) Then
                    ' There is no ORDER BY, so when several rows have NUM_DOC above zero, the
                    ' database decides which one comes first.
                    Dim SQL As String = "SELECT * FROM " & MaestraTable & " WHERE NUM_DOC > 0"

                    Dim Dt As DataTable = SqlHelper.ExecuteDatatable(SQL, Me.ConnectionString)
                    ' IIf evaluates both branches before choosing, which does no harm here because
                    ' reading the cell twice has no side effect. A non-null value that CInt cannot
                    ' convert raises an exception, which the Catch rewraps.
                    If Dt IsNot Nothing AndAlso Dt.Rows.Count > 0 Then
                        'tomamos la primera fila
                        IdZalrevikProject = CInt(IIf(IsDBNull(Dt.Rows(0)("IdProyectoZalrevik")), 0, Dt.Rows(0)("IdProyectoZalrevik")))

                    End If

                End If
                Return IdZalrevikProject

            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
        End Function
        ''' <summary>
        ''' Looks the project up in the local system first and asks the license service only when
        ''' that lookup finds nothing. Returns "" when both lookups give Nothing, so callers should
        ''' test for an empty string before using the result.
        ''' </summary>
        Public Function GetStringConexionZalrevik(ByVal idZalrevikProject As Integer) As String
            Dim cadenaConexion As String = ""
            Try

                Dim ProjectCnn As LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo

                Dim Project As New Chk_Net.BusinessLayer.CLS_Project
                'Consultamos en el sistema el proyectos de Zalrevik
                ProjectCnn = Project.GetProjectFromSys(idZalrevikProject)

                'si el proyectoCnn es nothing

                'no existe proyecto

                If ProjectCnn Is Nothing Then
                    ' The proxy is created only on the fallback path, and LicenseServiceActive is
                    ' called on it before GetProject.
                    Dim oProxy As Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
                    oProxy = New Chk_Net.BusinessLayer.CLS_LicenseServiceProxy()

                    'Verificamos si esta activo
                    oProxy.LicenseServiceActive()

                    'Consultamos el proyecto
                    ProjectCnn = oProxy.GetProject(idZalrevikProject)
                End If

                If ProjectCnn IsNot Nothing Then
                    ' Only the project's four Ebook fields feed the connection string: server,
                    ' user, password and database, in that order.
                    cadenaConexion = SqlHelper.BuildSQLConnectionString(ProjectCnn.EbookServer, ProjectCnn.EbookUser, ProjectCnn.EbookPassword, ProjectCnn.EbookDatabase)
                End If


                Return cadenaConexion

            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
        End Function
        ''' <summary>
        ''' Returns "" in the same cases as GetIdZalrevikProject, or when PathProyectoZalrevik is
        ''' null.
        ''' </summary>
        Public Function GetPathZalrevikProject() As String
            Dim PathZalrevikProject As String = ""

            Try

                Dim Epolizag As New DataLayer.CLS_MAESTRA
                'Asignamos la cadena de conexión default seleccionado
                Epolizag.ConnectionString = Me.m_ConnectionString


                Dim MaestraTable As String = Epolizag.GetHeaderTableName("eConfigGral")

                If Not String.IsNullOrEmpty(MaestraTable) Then
                    Dim SQL As String = "SELECT * FROM " & MaestraTable & " WHERE NUM_DOC > 0"

                    Dim Dt As DataTable = SqlHelper.ExecuteDatatable(SQL, Me.ConnectionString)

                    If Dt IsNot Nothing AndAlso Dt.Rows.Count > 0 Then
                        'tomamos la primera fila
                        PathZalrevikProject = CStr(IIf(IsDBNull(Dt.Rows(0)("PathProyectoZalrevik")), "", Dt.Rows(0)("PathProyectoZalrevik")))


                    End If

                End If
                Return PathZalrevikProject

            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' el table
        ''' </summary>
        ''' <param name="IdGrupoXMLs">el id de la nomina</param>
        ''' <returns>lista de idsXMLs</returns>
        ''' <remarks></remarks>
        Public Function GetIdsXMLsAgrupados(ByVal IdGrupoXMLs As String, ByVal ZalrevikStringConexion As String) As DataTable
            Dim TableName As String = ""
            Dim Dt As DataTable = Nothing

            Try

                Dim Nomina As New BusinessLayer.CLS_Book
                Nomina.ConnectionString = ZalrevikStringConexion

                Dim book As eBook.EntityObjects.CLS_BookInfo
                Dim BookName As String = "gGruposComprobantes"

                book = Nomina.GetBook(BookName)
                ' When the "gGruposComprobantes" book is missing or has an empty header table
                ' name, no query runs and Dt stays Nothing. Callers must therefore handle a
                ' Nothing result as well as an empty table.
                If book IsNot Nothing Then TableName = book.HeaderTableName

                If TableName <> "" Then
                    Dim SQL As String = "SELECT * FROM " & TableName & " WHERE num_doc > 0"

                    Dim IdGrupo As Long
                    ' Parsing to Long keeps the group id numeric before it is concatenated into
                    ' the SQL. For example, "42" appends " AND GruposNombreId = 42", while "4a" or
                    ' "" throws an ArgumentException that the Catch turns into a plain Exception
                    ' with the same message.
                    If Not Long.TryParse(IdGrupoXMLs, IdGrupo) Then
                        Throw New ArgumentException("IdGrupoXMLs no es un número válido.")
                    End If

                    SQL &= " AND GruposNombreId = " & IdGrupo.ToString()

                    Dt = SqlHelper.ExecuteDatatable(SQL, ZalrevikStringConexion)

                End If

                Return Dt

            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
        End Function
        Public Function IdGudardata(ByVal UUID As String, ByVal ZalrevikStringConexion As String) As Integer


            Try
                ' A Nothing or empty UUID returns 0 without any database call, the same value
                ' returned for a UUID that has no row.
                If String.IsNullOrEmpty(UUID) Then
                    Return 0
                End If

                Dim TableName As String = ""
                Dim Nomina As New BusinessLayer.CLS_Book
                Nomina.ConnectionString = ZalrevikStringConexion

                Dim book As eBook.EntityObjects.CLS_BookInfo

                book = Nomina.GetBook(CLS_ContabilidadElectronicaSINFbal.m_BookName)

                If book IsNot Nothing Then TableName = book.HeaderTableName
                Dim sql As New StringBuilder
                sql.AppendFormat("SELECT NUM_DOC FROM {0} ", TableName)
                ' Single quotes are doubled inside the SQL literal, so a UUID of ab'c is sent as
                ' 'ab''c'.
                sql.AppendFormat("WHERE UUID='{0}' AND NUM_DOC >0", UUID.Replace("'", "''"))

                Dim numDoc As New DataTable
                numDoc = SqlHelper.ExecuteDatatable(sql.ToString, ZalrevikStringConexion)

                If numDoc IsNot Nothing AndAlso numDoc.Rows.Count > 0 Then
                    ' Only the first column of the first row is used. The value goes through
                    ' ToString before CInt, so a NUM_DOC too large for Integer raises an
                    ' OverflowException, which is rewrapped.
                    Return CInt(numDoc.Rows(0)(0).ToString)
                End If

                Return 0

            Catch ex As Exception
                Throw New Exception(String.Format("IdGudardata:{0}", ex.Message))
            End Try

        End Function
        Public Sub UpdateIdZalrevik(ByVal IdZalrevik As Integer, ByVal IdEpoliza As Integer)

            Try

                ' Zero in either id returns at once, before any book lookup or database call.
                If IdZalrevik = 0 Or IdEpoliza = 0 Then
                    Exit Sub
                End If

                Dim TableName As String = ""
                Dim Epoliza As New BusinessLayer.CLS_Book
                ' This update uses CONFIG.SystemConnectionString, not the instance
                ' ConnectionString or a project string, and resolves the header table of the
                ' "epoliza" book on that connection.
                Epoliza.ConnectionString = CONFIG.SystemConnectionString

                Dim Book As EntityObjects.CLS_BookInfo

                Book = Epoliza.GetBook("epoliza")

                If Book IsNot Nothing Then TableName = Book.HeaderTableName

                Dim Sql As New StringBuilder

                Sql.AppendFormat("UPDATE {0} ", TableName)
                Sql.AppendLine(" SET ")
                Sql.AppendFormat(" IDZALREVIK={0}  ", IdZalrevik)
                ' With IdZalrevik 15 and IdEpoliza 7 the text reads "UPDATE <table>  SET", a line
                ' break, then " IDZALREVIK=15  WHERE NUM_DOC=7".
                Sql.AppendFormat("WHERE NUM_DOC={0} ", IdEpoliza)

                Dim Tbl As New DataTable

                SqlHelper.ExecuteNonQuery(Sql.ToString, CONFIG.SystemConnectionString)
            Catch ex As Exception
                Throw New Exception(String.Format("IdGudardata:{0}", ex.Message))
            End Try

        End Sub
    End Class
End Namespace
