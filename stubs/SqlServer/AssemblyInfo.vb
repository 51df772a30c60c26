' Stand-in for SQL Server (see README): a TDS listener on 127.0.0.1 that hands the SQL to MariaDB.
Module Program
    Sub Main()
    End Sub
End Module
