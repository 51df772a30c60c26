' Stand-in for SQL Server Management Objects (see README): lists the server of the settings.
