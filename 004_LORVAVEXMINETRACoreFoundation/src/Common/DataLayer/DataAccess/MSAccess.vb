' Reads Access .mdb databases through the Jet 4.0 OLE DB provider and copies reader results into a
' disconnected DataTable or a list of names. The Access-specific methods build their connection
' with AccessConnectionString. The ExecuteDataTable and ExecuteScalar overloads accept either a
' ready connection string or an open connection, and the string overloads delegate to the
' connection ones. The loading methods report progress through two ByRef integers, a maximum and a
' value that only grows up to that maximum, which the caller reads after the call. Each method
' catches failures, writes them to the console and rethrows a plain Exception whose message is a
' class-and-method prefix followed by the original message.
Imports System.Data.OleDb

Namespace Common.DataLayer.DataAccess
Public Class MSAccess
    ''' <summary>
    ''' Opens and immediately closes a connection to prove that the file and password are accepted.
    ''' It never returns False, because any failure surfaces as the wrapped exception instead.
    ''' </summary>
    Public Shared Function TestConnection(ByVal MdbFile As String, ByVal Password As String) As Boolean
        Try
            Using cn As System.Data.OleDb.OleDbConnection = New OleDbConnection(AccessConnectionString(MdbFile, Password))
                With cn
                    .Open()
                    .Close()
                End With
            End Using

            Return True

        Catch ex As Exception
            Dim ErrMsg As String = "CLS_MSAccess.TestConnection: " & ex.Message
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try
    End Function

    Public Shared Function AccessConnectionString(ByVal MdbFile As String, ByVal Password As String) As String
        Try
            ' Puts the file path in Data Source and the password in Jet OLEDB:Database Password.
            ' For example, MdbFile a.mdb and Password x give Data Source=a.mdb and Jet
            ' OLEDB:Database Password=x.
            Return String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Persist Security Info=True;Jet OLEDB:Database Password={1};", MdbFile, Password)
        Catch ex As Exception
            Dim ErrMsg As String = String.Format("CLS_MSAccess.AccessConnectionString: {0}", ex.Message)
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try
    End Function

    ''' <summary>
    ''' Returns the trimmed table names in the order the schema rows come back. When the schema
    ''' query yields no rows, it returns Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function GetTableCatalog(ByVal MdbFile As String, ByVal Password As String) As List(Of String)

        Dim Retorno As List(Of String) = Nothing
        ' Restriction array for the OLE DB Tables schema collection, whose four slots are catalog,
        ' schema, table name and table type. Only the type slot is set, so only rows whose type
        ' matches Table are returned.
        Dim TableCatalog(3) As String
        Dim TableCatalog_DT As DataTable

        Try
            Dim ConnectionString As String = AccessConnectionString(MdbFile, Password)
            Using cn As New OleDbConnection(ConnectionString)
                With cn
                    .Open()
                    TableCatalog(3) = "Table"
                    TableCatalog_DT = .GetSchema("Tables", TableCatalog)
                    If Not TableCatalog_DT Is Nothing Then
                        If TableCatalog_DT.Rows.Count > 0 Then
                            Dim tmp_lista As New List(Of String)
                            For Each dtr As DataRow In TableCatalog_DT.Rows
                                tmp_lista.Add(dtr("Table_Name").ToString.Trim)
                            Next
                            Retorno = tmp_lista
                            ' Exit Try leaves the Using block, which still disposes the connection
                            ' even though the Close below is skipped.
                            Exit Try
                        End If
                    End If
                    .Close()
                End With
            End Using

        Catch ex As Exception
            Dim ErrMsg As String = "CLS_MSAccess.GetTableCatalog: " & ex.Message
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try

        Return Retorno
    End Function

    ''' <summary>
    ''' Copies at most the first 100 rows of one table into a DataTable typed from the reader's
    ''' schema. ProgressMaximum is not counted, so a 40-row table ends with ProgressValue 40 of 100.
    ''' </summary>
    Public Shared Function GetTop100DataTable(ByVal MdbFile As String, ByVal Password As String, ByVal TableName As String, ByRef ProgressMaximum As Integer, ByRef ProgressValue As Integer) As DataTable

        Dim Retorno As DataTable = Nothing
        Dim dtTemp As DataTable

        Try
            ' **************************************
            ' Contructor del DataTable temporal
            ' **************************************

            Using conn As OleDbConnection = New OleDbConnection(AccessConnectionString(MdbFile, Password))
                conn.Open()

                ' Set before any row is read, so the caller's scale is a fixed 100 that matches
                ' the TOP 100 in the query.
                ProgressMaximum = 100
                ProgressValue = 0

                ' The table name is bracket-quoted with every ] doubled, so a name such as a]b
                ' becomes [a]]b] and cannot close the identifier early.
                Dim q As String = "select top 100 * from [" & TableName.Replace("]", "]]") & "]"

                Using cmd As New System.Data.OleDb.OleDbCommand(q, conn)
                    ' CloseConnection makes closing the reader also close conn, ahead of the outer
                    ' Using disposing it.
                    Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
                    Dim SchemaTable As DataTable = dr.GetSchemaTable


                    ' El SchemaTable contiene los parámetros físicos de los datos
                    If Not SchemaTable Is Nothing AndAlso SchemaTable.Rows.Count > 0 Then
                        dtTemp = New DataTable
                        For Each dtr As DataRow In SchemaTable.Rows
                            ' Each schema row describes one result column. Its DataType holds a
                            ' System.Type whose full name, such as System.Int32, is resolved again
                            ' with Type.GetType, so the DataTable column gets the same type.
                            dtTemp.Columns.Add(dtr("ColumnName").ToString, Type.GetType(dtr("DataType").ToString))
                        Next
                    Else
                        Throw New Exception("No fue posible obtener el schema.")
                    End If

                    If dr.HasRows Then
                        Dim drowNew As DataRow
                        Do While dr.Read
                            drowNew = dtTemp.NewRow
                            ' Sized from the DataTable's column count, which equals the reader's
                            ' field count because the columns were built from the same schema, so
                            ' GetValues fills every slot.
                            Dim values(dtTemp.Columns.Count - 1) As Object

                            dr.GetValues(values)
                            drowNew.ItemArray = values

                            dtTemp.Rows.Add(drowNew)

                            'encapsulación del incremento del progreso para que nunca sobrepase el máximo disponible.
                            If ProgressValue < ProgressMaximum Then
                                ProgressValue += 1
                            End If
                        Loop
                    End If

                    dr.Close()
                End Using
            End Using

            Retorno = dtTemp

        Catch ex As Exception
            Dim ErrMsg As String = "CLS_MSAccess.GetTop100DataTable: " & ex.Message
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try

        Return Retorno
    End Function

    ''' <summary>
    ''' Opens its own connection from a complete OLE DB connection string, not only an Access one,
    ''' and delegates to the connection overload. A failure there is wrapped twice, so its message
    ''' starts with the ExecuteDataTable prefix repeated.
    ''' </summary>
    Public Shared Function ExecuteDataTable(ByVal ConnectionString As String, ByVal Query As String, ByRef ProgressMaximum As Integer, ByRef ProgressValue As Integer) As DataTable
        Dim Retorno As DataTable = Nothing

        Try
            Using cn As New OleDbConnection(ConnectionString)
                cn.Open()
                Retorno = ExecuteDataTable(cn, Query, ProgressMaximum, ProgressValue)
                cn.Close()
            End Using

        Catch ex As Exception
            Dim ErrMsg As String = "CLS_MSAccess.ExecuteDataTable: " & ex.Message
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try

        Return Retorno
    End Function

    ''' <summary>
    ''' Loads the whole result of Query over a connection the caller has already opened and leaves
    ''' it open. It first runs a count query to estimate ProgressMaximum, then copies rows as
    ''' GetTop100DataTable does, raising ProgressValue once per row. For example, if the count says
    ''' 50 but 60 rows arrive, ProgressValue stops at 50.
    ''' </summary>
    Public Shared Function ExecuteDataTable(ByVal Connection As OleDbConnection, ByVal Query As String, ByRef ProgressMaximum As Integer, ByRef ProgressValue As Integer) As DataTable

        Dim Retorno As DataTable = Nothing
        Dim dtTemp As DataTable
        Try
            Try
                ' ************************************************************************************************
                ' Obtención del ProgressMaximum estimado
                ' NOTA: el ProgressMaximum estimado es un poco mayor que el real dado el número de registros 
                '       que puede descartar el query original en el momento de la ejecución
                ' ************************************************************************************************
                Dim str_count As String = Functions.CountQuery(Query)
                ' With no FROM the count query is not valid and fails. The empty catch then leaves
                ' ProgressMaximum and ProgressValue as the caller passed them, and loading goes
                ' on.
                ProgressMaximum = ExecuteScalar(Connection, str_count)
                ProgressValue = 0

            Catch ex_Max As Exception
                'Si se genera un error en el conteo de registros, no hay nada que hacer...
            End Try

            ' **************************************
            ' Construcción del DataTable temporal
            ' **************************************
            Using cmd As New OleDbCommand(Query, Connection)
              ' Opened without CloseConnection, so disposing the reader leaves the caller's
              ' connection open for further use.
              Using dr As OleDb.OleDbDataReader = cmd.ExecuteReader
                Dim SchemaTable As DataTable = dr.GetSchemaTable


                ' El SchemaTable contiene los parámetros físicos de los datos
                If Not SchemaTable Is Nothing AndAlso SchemaTable.Rows.Count > 0 Then
                    dtTemp = New DataTable
                    For Each dtr As DataRow In SchemaTable.Rows
                        dtTemp.Columns.Add(dtr("ColumnName").ToString, Type.GetType(dtr("DataType").ToString))
                    Next
                Else
                    Throw New Exception("No fue posible obtener el schema.")
                End If

                If dr.HasRows Then
                    Dim drowNew As DataRow
                    Do While dr.Read
                        drowNew = dtTemp.NewRow
                        Dim values(dtTemp.Columns.Count - 1) As Object

                        dr.GetValues(values)
                        drowNew.ItemArray = values

                        dtTemp.Rows.Add(drowNew)

                        'encapsulación del incremento del progreso para que nunca sobrepase el máximo disponible.
                        If ProgressValue < ProgressMaximum Then
                            ProgressValue += 1
                        End If
                    Loop
                End If

                dr.Close()
              End Using
            End Using

            Retorno = dtTemp

        Catch ex As Exception
            Dim ErrMsg As String = String.Format("CLS_MSAccess.ExecuteDataTable: {0}", ex.Message)
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try

        Return Retorno
    End Function

    ''' <summary>
    ''' Opens a connection from the string and runs the query through the connection overload. Exit
    ''' Try inside the Using still disposes the connection before the value is returned.
    ''' </summary>
    Public Shared Function ExecuteScalar(ByVal ConnectionString As String, ByVal Query As String) As Integer

        Dim Retorno As Integer = 0
        Try
            Using cn As New OleDbConnection(ConnectionString)
                cn.Open()
                Retorno = ExecuteScalar(cn, Query)
                Exit Try
            End Using

        Catch ex As Exception
            Dim ErrMsg As String = "CLS_MSAccess.ExecuteScalar: " & ex.Message
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try

        Return Retorno
    End Function

    Public Shared Function ExecuteScalar(ByVal Connection As OleDbConnection, ByVal Query As String) As Integer

        Dim Retorno As Integer = 0
        Try
            Using cmd As New OleDb.OleDbCommand(Query, Connection)
                ' The Object result of ExecuteScalar is converted to Integer on assignment.
                ' ExecuteDataTable relies on this conversion to turn the count query's result into
                ' ProgressMaximum.
                Retorno = cmd.ExecuteScalar
                Exit Try
            End Using
        Catch ex As Exception
            Dim ErrMsg As String = "CLS_MSAccess.ExecuteScalar: " & ex.Message
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try

        Return Retorno
    End Function


    ''' <summary>
    ''' Realiza evaluación de nomenclatura para archivos de MsAccess
    ''' </summary>
    ''' <param name="FileFullName">Ruta física completa del archivo</param>
    ''' <returns>Boolean. True si el formato del archivo corresponde a MSAccess (mdb)</returns>
    Public Shared Function IsValidMSAccessFile(ByVal FileFullName As String) As Boolean
        Try

            ' UCase makes the check case-insensitive, so .mdb and .MDB both pass. The file itself
            ' is never opened. A missing extension or any other one, such as .accdb, falls out of
            ' the Select, and the function returns the default False.
            Select Case UCase(IO.Path.GetExtension(FileFullName))
                Case ".MDB"
                    Return True
            End Select

        Catch ex As Exception
            Dim ErrMsg As String = "CLS_MSAccess.IsValidMSAccessFile: " & ex.Message
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try
    End Function

End Class
End Namespace
