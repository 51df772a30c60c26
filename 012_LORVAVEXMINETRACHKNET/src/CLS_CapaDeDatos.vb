' Builds SQL Server connections from an XML configuration file and prepares data adapters that can
' write changes back to the database. Each connection attempt first uses the primary CONFIG
' columns and, if opening fails, retries with the matching columns suffixed with L. Failures are
' not thrown: every Set method reports its outcome through CapaDeDatosOK and Mensaje, so callers
' must check the flag after each call. SetConnection fills the Connection property, while the
' one-argument SetDataAdapter builds its own connection independently.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA.Funciones
Public Class CLS_CapaDeDatos
    ''' <summary>
    ''' Stays Nothing until SetConnection runs; only that method assigns it.
    ''' </summary>
    Private Conn As SqlConnection
    Private DataAdapter_ As SqlDataAdapter
    ''' <summary>
    ''' Overwritten by each Set call, so it describes only the most recent call.
    ''' </summary>
    Private CapaDeDatosOK_ As Boolean
    ''' <summary>
    ''' Written only on failure, so after a later success it can still hold an earlier error text.
    ''' </summary>
    Private Mensaje_ As String
    Private ConfigPath_ As String
    Private CommandBuilder_ As SqlCommandBuilder
    Private Command_ As New SqlClient.SqlCommand
    ReadOnly Property Connection() As SqlConnection
        Get
            Return Conn
        End Get
    End Property
    ReadOnly Property DataAdapter() As SqlDataAdapter
        Get
            Return DataAdapter_
        End Get
    End Property

    ReadOnly Property CapaDeDatosOK() As Boolean
        Get
            Return CapaDeDatosOK_
        End Get
    End Property
    ReadOnly Property Mensaje() As String
        Get
            Return Mensaje_
        End Get
    End Property

    ReadOnly Property Command() As SqlClient.SqlCommand
        Get
            Return Command_
        End Get
    End Property

    ''' <summary>
    ''' Only stores the path; the file is not read until a Set method runs.
    ''' </summary>
    Public Sub New(ByVal ConfigPath As String)
        ConfigPath_ = ConfigPath
    End Sub

    Public Sub SetConnection()
        Try
            ' Reset first so that any exit path that does not reach a success line leaves the flag
            ' false.
            CapaDeDatosOK_ = False
            Dim fi As New FileInfo(ConfigPath_)
            If fi.Exists = True Then
                Dim ds As New DataSet("ds")
                ' The file must contain a CONFIG table, and only its first row is read; a missing
                ' table, row or column throws and ends in the outer Catch with the exception text.
                ds.ReadXml(ConfigPath_)
                Conn = New SqlConnection("server=" & _
                ds.Tables("CONFIG").Rows(0).Item("SERVIDOR") & ";" & _
                  "uid=" & ds.Tables("CONFIG").Rows(0).Item("USUARIO") & ";" & _
                  "pwd=" & LORVAVEX.EVRERA.Funciones.Decodifica_(ds.Tables("CONFIG").Rows(0).Item("PASSWORD")) & ";" & _
                  "database=" & ds.Tables("CONFIG").Rows(0).Item("BASEDATOS"))
                Try
                    ' Opening and closing immediately only checks that the server answers; the
                    ' connection is left closed for callers to open.
                    Conn.Open()
                    Conn.Close()
                    CapaDeDatosOK_ = True
                Catch ex As Exception
                    Try
                        ' The same SqlConnection object is reused for the fallback, and its string
                        ' is replaced with the L-suffixed settings.
                        Conn.ConnectionString = "server=" & _
                        ds.Tables("CONFIG").Rows(0).Item("SERVIDORL") & ";" & _
                        "uid=" & ds.Tables("CONFIG").Rows(0).Item("USUARIOL") & ";" & _
                        "pwd=" & LORVAVEX.EVRERA.Funciones.Decodifica_(ds.Tables("CONFIG").Rows(0).Item("PASSWORDL")) & ";" & _
                        "database=" & ds.Tables("CONFIG").Rows(0).Item("BASEDATOSL")
                        Conn.Open()
                        Conn.Close()
                        CapaDeDatosOK_ = True
                    Catch ex2 As Exception
                        ' Only this method shows a dialog on failure; the one-argument
                        ' SetDataAdapter sets the same message silently.
                        MessageBox.Show("No existe ningún servidor disponible", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        CapaDeDatosOK_ = False
                        Mensaje_ = "No existe ningún servidor de SQL"
                    End Try
                End Try
            Else
                CapaDeDatosOK_ = False
                Mensaje_ = "No existe el archivo de configuración"
            End If
        Catch ex As Exception
            CapaDeDatosOK_ = False
            Mensaje_ = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Uses the caller's connection untested. The builder derives the three write commands from the
    ''' select query's schema, so a query the builder cannot derive them from makes a Get call throw
    ''' and leaves the flag false.
    ''' </summary>
    Public Sub SetDataAdapter(ByVal Query As String, ByVal Sql_Connection As SqlConnection)
        Try
            DataAdapter_ = New SqlDataAdapter(Query, Sql_Connection)
            CommandBuilder_ = New SqlCommandBuilder(DataAdapter_)
            DataAdapter_.UpdateCommand = CommandBuilder_.GetUpdateCommand
            DataAdapter_.InsertCommand = CommandBuilder_.GetInsertCommand
            DataAdapter_.DeleteCommand = CommandBuilder_.GetDeleteCommand
            ' Set true only after all three commands have been generated.
            CapaDeDatosOK_ = True
        Catch ex As Exception
            CapaDeDatosOK_ = False
            Mensaje_ = ex.Message
        End Try
    End Sub
    Public Sub SetDataAdapter(ByVal Query As String)
        Try
            CapaDeDatosOK_ = False
            Dim fi As New FileInfo(ConfigPath_)
            If fi.Exists = True Then
                Dim ds As New DataSet("ds")
                ds.ReadXml(ConfigPath_)
                ' This local Conn hides the field, so this overload leaves the Connection property
                ' unchanged.
                Dim Conn As New SqlConnection("server=" & _
                ds.Tables("CONFIG").Rows(0).Item("SERVIDOR") & ";" & _
                  "uid=" & ds.Tables("CONFIG").Rows(0).Item("USUARIO") & ";" & _
                  "pwd=" & LORVAVEX.EVRERA.Funciones.Decodifica_(ds.Tables("CONFIG").Rows(0).Item("PASSWORD")) & ";" & _
                  "database=" & ds.Tables("CONFIG").Rows(0).Item("BASEDATOS"))

                Dim prue As String = Conn.ConnectionString

                Try
                    Conn.Open()
                    Conn.Close()
                    CapaDeDatosOK_ = True
                Catch ex As Exception
                    Try
                        Conn.ConnectionString = "server=" & _
                        ds.Tables("CONFIG").Rows(0).Item("SERVIDORL") & ";" & _
                        "uid=" & ds.Tables("CONFIG").Rows(0).Item("USUARIOL") & ";" & _
                        "pwd=" & LORVAVEX.EVRERA.Funciones.Decodifica_(ds.Tables("CONFIG").Rows(0).Item("PASSWORDL")) & ";" & _
                        "database=" & ds.Tables("CONFIG").Rows(0).Item("BASEDATOSL")
                        Conn.Open()
                        Conn.Close()
                        CapaDeDatosOK_ = True
                    Catch ex2 As Exception
                        CapaDeDatosOK_ = False
                        Mensaje_ = "No existe ningún servidor de SQL"
                    End Try
                End Try

                ' The adapter is replaced only when one of the two servers answered; otherwise
                ' DataAdapter_ keeps whatever an earlier call left there.
                If CapaDeDatosOK_ = True Then
                    DataAdapter_ = New SqlDataAdapter(Query, Conn)
                    CommandBuilder_ = New SqlCommandBuilder(DataAdapter_)
                    DataAdapter_.UpdateCommand = CommandBuilder_.GetUpdateCommand
                    DataAdapter_.InsertCommand = CommandBuilder_.GetInsertCommand
                    DataAdapter_.DeleteCommand = CommandBuilder_.GetDeleteCommand
                End If

            Else
                CapaDeDatosOK_ = False
                Mensaje_ = "No existe el archivo de configuración"
            End If
        Catch ex As Exception
            CapaDeDatosOK_ = False
            Mensaje_ = ex.Message
        End Try
    End Sub
End Class
