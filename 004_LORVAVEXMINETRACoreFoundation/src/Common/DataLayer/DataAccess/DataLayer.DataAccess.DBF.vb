' Reads Visual FoxPro tables through the vfpoledb OLE DB provider. Several overloads take a table
' path, open a short-lived connection built by DBFConnectionString and delegate to an overload
' that takes an open OleDbConnection. Every method catches any exception, writes its message to
' the console and throws a new plain Exception prefixed with the method name. ExecuteDataTable
' fills its table row by row so it can report progress through two ByRef counters.
Imports System.Data.OleDb
''' <summary>
'''     Archivo para acceder a los archivos de dbf utilizando el dbprovider incorporado en visual foxpro
''' </summary>
Namespace Common.DataLayer.DataAccess
Public Class DBF

#Region " Creación de Conexiones "
    ''' <summary>
    ''' Opens and closes a connection to prove the provider can reach the path. It never returns
    ''' False, because any failure is rethrown as an exception.
    ''' </summary>
    Public Shared Function TestConnection(ByVal MdbFile As String) As Boolean
        Try
            Using Cn As New OleDb.OleDbConnection(DBFConnectionString(MdbFile))
                With Cn
                    .Open()
                    .Close()
                End With
                Return True
            End Using
        Catch ex As Exception
            Dim Message As String = String.Format("DBF.TestConnection: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Inserts the path as is, without quotes, into a vfpoledb connection string that uses the
    ''' machine collating sequence.
    ''' </summary>
    Public Shared Function DBFConnectionString(ByVal DBFFullFileName As String) As String
        Try
            Return String.Format("Provider=vfpoledb;Data Source={0};Collating Sequence=machine;", DBFFullFileName)
        Catch ex As Exception
            Dim Message As String = String.Format("DBF.DBFConnectionString: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' The ConnectionString argument is a path, not a full connection string; it is wrapped by
    ''' DBFConnectionString before the connection opens.
    ''' </summary>
    Public Shared Function ExecuteDataTable(ByVal ConnectionString As String, ByVal Query As String, ByRef ProgressMaximum As Integer, ByRef ProgressValue As Integer) As DataTable
        Dim ReturnValue As DataTable = Nothing
        Try
            Using Cn As New OleDb.OleDbConnection(DBFConnectionString(ConnectionString))
                Cn.Open()
                ReturnValue = DBF.ExecuteDataTable(Cn, Query, ProgressMaximum, ProgressValue)
                Cn.Close()
            End Using
        Catch ex As Exception
            Dim Message As String = String.Format("DBF.ExecuteDataTable: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
        Return ReturnValue
    End Function

    ''' <summary>
    ''' The connection must already be open. The method first runs the count query that
    ''' Functions.CountQuery derives from Query, stores that count in ProgressMaximum and resets
    ''' ProgressValue to 0. It then runs Query itself.
    ''' </summary>
    Public Shared Function ExecuteDataTable(ByVal Connection As OleDb.OleDbConnection, ByVal Query As String, ByRef ProgressMaximum As Integer, ByRef ProgressValue As Integer) As DataTable
        Dim ReturnValue As DataTable = Nothing
        Try

            Dim CountQuery As String = Functions.CountQuery(Query)
            ProgressMaximum = DBF.ExecuteScalar(Connection, CountQuery)
            ProgressValue = 0

            Dim Table As DataTable
            Dim NewRow As DataRow
            Using Cmd As New OleDb.OleDbCommand(Query, Connection)
                Using Dr As OleDbDataReader = Cmd.ExecuteReader()

                ' Columns are built from the reader's schema, and each type is resolved from its
                ' full name, so a System.Decimal column keeps that type. An empty or missing
                ' schema throws before any row is read.
                Dim Schema As DataTable = Dr.GetSchemaTable
                If (Schema IsNot Nothing) AndAlso (Schema.Rows.Count > 0) Then
                    Table = New DataTable
                    For Each Col As DataRow In Schema.Rows
                        Table.Columns.Add(Col("ColumnName").ToString, Type.GetType(Col("DataType").ToString))
                    Next
                Else
                    Throw New Exception("No fue posible obtener el schema.")
                End If

                If Dr.HasRows Then
                    Do While Dr.Read
                        NewRow = Table.NewRow
                        ' The buffer is sized to the column count so GetValues copies one whole
                        ' row, which then becomes the new row's ItemArray.
                        Dim Valores(Table.Columns.Count - 1) As Object
                        Dr.GetValues(Valores)
                        NewRow.ItemArray = Valores
                        Table.Rows.Add(NewRow)
                        ' ProgressValue stops at ProgressMaximum. If the count was 250 but 300
                        ' rows are read, the counter ends at 250 while all 300 rows are still
                        ' added.
                        If (ProgressValue < ProgressMaximum) Then
                            ProgressValue += 1
                        End If
                    Loop
                End If

                Dr.Close()
                End Using
            End Using
            ReturnValue = Table
        Catch ex As Exception
            Dim Message As String = String.Format("DBF.ExecuteDataTable: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
        Return ReturnValue
    End Function


    ''' <summary>
    ''' Unlike the path-based overloads, this one uses ConnectionString as given, so the caller must
    ''' pass a full OLE DB connection string such as one from DBFConnectionString.
    ''' </summary>
    Public Shared Function ExecuteScalar(ByVal ConnectionString As String, ByVal Query As String) As Integer
        Dim ReturnValue As Integer = 0
        Try
            Using Cn As New OleDb.OleDbConnection(ConnectionString)
                Cn.Open()
                ReturnValue = DBF.ExecuteScalar(Cn, Query)
            End Using
        Catch ex As Exception
            Dim Message As String = String.Format("DBF.ExecuteScalar: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
        Return ReturnValue
    End Function

    ''' <summary>
    ''' The first column of the first row is converted with CInt, so the query must yield a value
    ''' convertible to Integer.
    ''' </summary>
    Public Shared Function ExecuteScalar(ByVal Connection As OleDb.OleDbConnection, ByVal Query As String) As Integer
        Dim ReturnValue As Integer = 0
        Try
            Using Cmd As New OleDb.OleDbCommand(Query, Connection)
                ReturnValue = CInt(Cmd.ExecuteScalar)
            End Using
        Catch ex As Exception
            Dim Message As String = String.Format("DBF.ExecuteScalar: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Checks only the extension, ignoring case, so .dbf and .DBF both pass. The file is not opened
    ''' or checked for existence, and any other extension falls through to the Boolean default of
    ''' False.
    ''' </summary>
    Public Shared Function IsValidDBFFile(ByVal FileFullName As String) As Boolean
        Try
            Dim Extension As String = UCase(System.IO.Path.GetExtension(FileFullName))
            If Extension = ".DBF" Then
                Return True
            End If
        Catch ex As Exception
            Dim Message As String = String.Format("DBF.IsValidDBFFile: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' Executes Query only to read its column metadata. The reader is disposed before return, and
    ''' the returned DataTable remains usable afterwards.
    ''' </summary>
    Public Shared Function GetSchemaTable(ByVal Connection As OleDb.OleDbConnection, ByVal Query As String) As DataTable
        Dim ReturnValue As DataTable = Nothing
        Try
            Using Cmd As New OleDb.OleDbCommand(Query, Connection)
                Using Dr As OleDbDataReader = Cmd.ExecuteReader()
                    ReturnValue = Dr.GetSchemaTable
                End Using
            End Using
        Catch ex As Exception
            Dim Message As String = String.Format("DBF.GetSchemaTable: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Opens a connection built by DBFConnectionString from the path and delegates to the
    ''' connection overload.
    ''' </summary>
    Public Shared Function GetSchemaTable(ByVal DBFPath As String, ByVal Query As String) As DataTable
        Dim ReturnValue As DataTable = Nothing
        Try
            Using Cn As New OleDb.OleDbConnection(DBFConnectionString(DBFPath))
                Cn.Open()
                ReturnValue = DBF.GetSchemaTable(Cn, Query)
                Cn.Close()
            End Using
        Catch ex As Exception
            Dim Message As String = String.Format("DBF.GetSchemaTable: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
        Return ReturnValue
    End Function

End Class
End Namespace
