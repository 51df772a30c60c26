' Builds SQL Server access from an XML settings file: the first row of its CONFIG table supplies
' server, user, password (passed through Decodifica_) and database to form a connection string.
' SetConnection opens and closes that connection once as a test and keeps it in Conn. The
' SetDataAdapter overloads build a SqlDataAdapter for a query and let a SqlCommandBuilder generate
' its update, insert and delete commands. No method throws: each records success in CapaDeDatosOK_
' and, on failure, the reason in Mensaje_, so callers check them after every call.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.DataSystem
Imports System.IO

Public Class CLS_CapaDeDatos

    Private CapaDeDatosOK_ As Boolean
    ''' <summary>
    ''' Written only on failure, so after a successful call it can still hold an earlier call's
    ''' message.
    ''' </summary>
    Private Mensaje_ As String
    Private ConfigPath_ As String
    Private Conn As SqlConnection
    Private DataAdapter_ As SqlDataAdapter
    Private CommandBuilder_ As SqlCommandBuilder
    Private Command_ As SqlCommand = New SqlCommand

    Public ReadOnly Property Connection As SqlConnection
        Get
            Return Conn
        End Get
    End Property
    Public ReadOnly Property DataAdapter As SqlDataAdapter
        Get
            Return DataAdapter_
        End Get
    End Property
    Public ReadOnly Property CapaDeDatosOK As Boolean
        Get
            Return CapaDeDatosOK_
        End Get
    End Property
    Public ReadOnly Property Mensaje As String
        Get
            Return Mensaje_
        End Get
    End Property
    Public ReadOnly Property Command As SqlCommand
        Get
            Return Command_
        End Get
    End Property

    Public Sub New(ByVal ConfigPath As String)

        ConfigPath_ = ConfigPath

    End Sub
    ''' <summary>
    ''' Defaults to the file Lorvavex.Sys in the folder of the running executable.
    ''' </summary>
    Public Sub New()
        ConfigPath_ = Application.StartupPath & "\" & "Lorvavex.Sys"
    End Sub
    Public Sub SetConnection()
        Try

            CapaDeDatosOK_ = False

            ' A missing file is reported through Mensaje_ rather than by an exception.
            If New FileInfo(ConfigPath_).Exists Then
                Dim ds As New DataSet("ds")

                Call ds.ReadXml(ConfigPath_)

                ' Only row 0 of CONFIG is read; a missing table, row or column throws and ends in
                ' the Catch below.
                Conn = New SqlConnection("server=" & ds.Tables("CONFIG").Rows(0).Item("SERVIDOR") & ";uid=" & ds.Tables("CONFIG").Rows(0).Item("USUARIO") & ";pwd=" & Decodifica_(ds.Tables("CONFIG").Rows(0).Item("PASSWORD")) & ";database=" & ds.Tables("CONFIG").Rows(0).Item("BASEDATOS"))

                ' Opening then closing checks that the server and credentials work; Conn is left
                ' closed for callers to open.
                Conn.Open()
                Conn.Close()

                CapaDeDatosOK_ = True
            Else
                CapaDeDatosOK_ = False
                Mensaje_ = "No existe el archivo de configuración"
            End If

        Catch ex As Exception
            CapaDeDatosOK_ = False
            Mensaje_ = ex.Message
        End Try

    End Sub

    Public Sub SetDataAdapter(Query As String, Sql_Connection As SqlConnection)

        Try

            DataAdapter_ = New SqlDataAdapter(Query, Sql_Connection)

            ' The builder reads the query's key columns, so a query without a primary or unique
            ' key makes GetUpdateCommand throw, which the Catch records.
            CommandBuilder_ = New SqlCommandBuilder(DataAdapter_)
            DataAdapter_.UpdateCommand = CommandBuilder_.GetUpdateCommand
            DataAdapter_.InsertCommand = CommandBuilder_.GetInsertCommand
            DataAdapter_.DeleteCommand = CommandBuilder_.GetDeleteCommand

            CapaDeDatosOK_ = True

        Catch ex As Exception
            CapaDeDatosOK_ = False
            Mensaje_ = ex.Message
        End Try

    End Sub
    Public Sub SetDataAdapter(Query As String)

        Try
            CapaDeDatosOK_ = False

            ' Local variable, so this overload leaves the Conn field and the Connection property
            ' unchanged.
            Dim Conn As SqlConnection
            If New FileInfo(ConfigPath_).Exists Then
                Dim ds As New DataSet("ds")

                Call ds.ReadXml(ConfigPath_)

                ' Same connection string as in SetConnection, but no test open is made before the
                ' adapter is built.
                Conn = New SqlConnection("server=" & ds.Tables("CONFIG").Rows(0).Item("SERVIDOR") & ";uid=" & ds.Tables("CONFIG").Rows(0).Item("USUARIO") & ";pwd=" & Decodifica_(ds.Tables("CONFIG").Rows(0).Item("PASSWORD")) & ";database=" & ds.Tables("CONFIG").Rows(0).Item("BASEDATOS"))


                DataAdapter_ = New SqlDataAdapter(Query, Conn)
                CommandBuilder_ = New SqlCommandBuilder(DataAdapter_)
                DataAdapter_.UpdateCommand = CommandBuilder_.GetUpdateCommand
                DataAdapter_.InsertCommand = CommandBuilder_.GetInsertCommand
                DataAdapter_.DeleteCommand = CommandBuilder_.GetDeleteCommand

                CapaDeDatosOK_ = True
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
