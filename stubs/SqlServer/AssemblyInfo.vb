' Stand-in for SQL Server (see README): a TDS listener on 127.0.0.1 that hands the SQL to MariaDB.
Imports System.Reflection

<Assembly: AssemblyTitle("SqlServerStandIn")>
<Assembly: AssemblyDescription("Stand-in for SQL Server: answers TDS on 127.0.0.1 and runs the statements on MariaDB.")>
<Assembly: AssemblyVersion("1.0.0.0")>
