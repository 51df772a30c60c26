' Stand-in for SQL Server (see README): a TDS listener on 127.0.0.1 that hands the SQL to MariaDB.
' Settings (App.config appSettings): Port, the TDS port; MariaDB, the connection string of the MariaDB server.
' LVX_SQLSERVER_PORT and LVX_MARIADB_PORT in the environment override the two ports.
Imports System.Configuration
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports MySqlConnector

Module Program

    Friend MariaDbConnectionString As String
    Friend Port As Integer

    Sub Main()
        Port = CInt(If(Environment.GetEnvironmentVariable("LVX_SQLSERVER_PORT"), ConfigurationManager.AppSettings("Port")))
        Dim builder As New MySqlConnectionStringBuilder(ConfigurationManager.AppSettings("MariaDB"))
        Dim mariaPort = Environment.GetEnvironmentVariable("LVX_MARIADB_PORT")
        If Not String.IsNullOrEmpty(mariaPort) Then builder.Port = CUInt(mariaPort)
        ' T-SQL's @variables are MariaDB user variables; CHAR(36) columns stay strings; zero dates read as MinValue.
        builder.AllowUserVariables = True
        builder.GuidFormat = MySqlGuidFormat.None
        builder.ConvertZeroDateTime = True
        builder.Pooling = False
        MariaDbConnectionString = builder.ConnectionString
        Session.Prepare()
        Dim listener As New TcpListener(IPAddress.Loopback, Port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & Port)
        Do
            Dim client = listener.AcceptTcpClient()
            Dim worker As New Thread(Sub() Call New TdsConnection(client).Run())
            worker.IsBackground = True
            worker.Start()
        Loop
    End Sub

End Module
