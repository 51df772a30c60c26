' Stand-in for SQL Server Management Objects (Microsoft.SqlServer.Management.Smo.SmoApplication), see README.
' EnumAvailableSqlServers lists the one SQL Server that the suite's settings name: the SERVIDOR of
' table CONFIG in the settings file Lorvavex.sys beside the programs. Without that file or server
' the list is empty, as SMO's is on a machine with no SQL Server.
Imports System.IO

Namespace Microsoft.SqlServer.Management.Smo

    Public NotInheritable Class SmoApplication
        Private Sub New()
        End Sub

        ''' <summary>Columns as SMO gives them: Name, Server, Instance, IsClustered, Version, IsLocal.</summary>
        Public Shared Function EnumAvailableSqlServers(ByVal localOnly As Boolean) As DataTable
            Dim dt As New DataTable("SqlServers")
            dt.Columns.Add("Name", GetType(String))
            dt.Columns.Add("Server", GetType(String))
            dt.Columns.Add("Instance", GetType(String))
            dt.Columns.Add("IsClustered", GetType(Boolean))
            dt.Columns.Add("Version", GetType(String))
            dt.Columns.Add("IsLocal", GetType(Boolean))
            Dim server = ConfiguredServer()
            If server <> "" Then
                Dim instance = If(server.Contains("\"), server.Substring(server.IndexOf("\"c) + 1), "")
                dt.Rows.Add(server, server.Split("\"c)(0), instance, False, "", True)
            End If
            Return dt
        End Function

        Private Shared Function ConfiguredServer() As String
            Dim folder = AppDomain.CurrentDomain.BaseDirectory
            Dim file = Directory.GetFiles(folder).FirstOrDefault(Function(f) String.Equals(Path.GetFileName(f), "Lorvavex.sys", StringComparison.OrdinalIgnoreCase))
            If file Is Nothing Then Return ""
            Dim ds As New DataSet
            ds.ReadXml(file)
            Dim config = ds.Tables("CONFIG")
            If config Is Nothing OrElse config.Rows.Count = 0 OrElse Not config.Columns.Contains("SERVIDOR") Then Return ""
            Return Convert.ToString(config.Rows(0)("SERVIDOR")).Trim()
        End Function
    End Class

End Namespace
