' Stand-in for Oracle.ManagedDataAccess (see README).
