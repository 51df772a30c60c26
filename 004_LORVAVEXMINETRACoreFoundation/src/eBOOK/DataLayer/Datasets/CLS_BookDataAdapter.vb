' Builds the SqlCommand objects a data adapter uses to save book header rows and their detail
' rows, each derived from a base command the caller supplies. The header insert wraps the base
' INSERT in a batch: it first reserves the next document number from the dbconf_bloq counter, then
' returns the new identity, so the adapter can write both values back into the row. Header deletes
' negate num_doc instead of removing the row, detail deletes remove it, and update commands are
' clones of the base. Overloads taking CLS_SqlCommandWithTransaction bind the command to that
' transaction and its connection. Every method rethrows failures as a plain Exception whose
' message is prefixed with a method label, after writing that message to the console.
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Data.SqlClient
Imports System.Text

Namespace eBook.DataLayer.Datasets
Public Class CLS_BookDataAdapter
    Public Shared Function GetBookInsertCommand(ByVal BaseInsertCommand As System.Data.SqlClient.SqlCommand) As SqlCommand
        Try
            Dim insert As SqlCommand = BaseInsertCommand
            Dim sqlCommandText As New StringBuilder
            ' In one UPDATE, @NUM_DOC receives the value of fol_act from before the increment. For
            ' example, if fol_act is 41, @NUM_DOC becomes 41 and fol_act becomes 42. If no row
            ' matches @CVE_BLOQ, nothing is assigned and @NUM_DOC keeps the value sent in.
            sqlCommandText.AppendLine("update dbconf_bloq set @NUM_DOC = fol_act, fol_act = fol_act + 1 where cve_bloq = @CVE_BLOQ;")
            sqlCommandText.AppendLine(insert.CommandText)
            ' SCOPE_IDENTITY gives the identity generated by the base INSERT just above it in the
            ' same batch.
            sqlCommandText.AppendLine("Declare @CVE_ENC numeric(9, 0); SET @CVE_ENC = SCOPE_IDENTITY();")
            sqlCommandText.AppendLine("SELECT @CVE_ENC as CVE_ENC;")
            Dim cmd As New SqlCommand
            With cmd
                .CommandText = sqlCommandText.ToString
                .CommandTimeout = BaseInsertCommand.CommandTimeout
                .CommandType = BaseInsertCommand.CommandType
                .Connection = BaseInsertCommand.Connection
                ' Both lets the adapter copy output parameters and the first returned row into the
                ' DataRow, so NUM_DOC from the output parameter and CVE_ENC from the SELECT both
                ' reach the row.
                .UpdatedRowSource = UpdateRowSource.Both
                If BaseInsertCommand.Parameters.Count > 0 Then
                    For Each paramSource As SqlParameter In BaseInsertCommand.Parameters
                        ' Trimming and upper-casing let a source column such as " num_doc " still
                        ' match.
                        Dim strdummy As String = paramSource.SourceColumn.Trim.ToUpper
                        Select Case strdummy
                            Case "NUM_DOC"
                                ' Only the name, type, size and source column are copied. Any
                                ' other setting on the source parameter takes the SqlParameter
                                ' default.
                                Dim param As New SqlParameter(paramSource.ParameterName, paramSource.SqlDbType, paramSource.Size, paramSource.SourceColumn)
                                ' InputOutput is what carries the reserved number back into the
                                ' row's NUM_DOC column after the insert.
                                param.Direction = ParameterDirection.InputOutput
                                .Parameters.Add(param)
                            Case Else
                                .Parameters.Add(New SqlParameter(paramSource.ParameterName, paramSource.SqlDbType, paramSource.Size, paramSource.SourceColumn))
                        End Select
                    Next
                End If
            End With
            Return cmd
        Catch ex As Exception
            ' The rethrown exception keeps only the message text of the original, not its type.
            Dim msg As String = String.Format("CLS_BookDataset.GetBookInsertCommand: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Same batch as the overload above, but the counter increment and the insert run inside the
    ''' shared transaction. They therefore commit or roll back together with the other commands
    ''' using it.
    ''' </summary>
    Public Shared Function GetBookInsertCommand(ByVal BaseInsertCommand As System.Data.SqlClient.SqlCommand, ByVal Transaction As CLS_SqlCommandWithTransaction) As SqlCommand
        Try
            Dim insert As SqlCommand = BaseInsertCommand
            Dim sqlCommandText As New StringBuilder
            sqlCommandText.AppendLine("update dbconf_bloq set @NUM_DOC = fol_act, fol_act = fol_act + 1 where cve_bloq = @CVE_BLOQ;")
            sqlCommandText.AppendLine(insert.CommandText)
            sqlCommandText.AppendLine("Declare @CVE_ENC numeric(9, 0); SET @CVE_ENC = SCOPE_IDENTITY();")
            sqlCommandText.AppendLine("SELECT @CVE_ENC as CVE_ENC;")
            Dim cmd As New SqlCommand
            With cmd
                .CommandText = sqlCommandText.ToString
                .CommandTimeout = BaseInsertCommand.CommandTimeout
                .CommandType = BaseInsertCommand.CommandType
                ' The connection is taken from the transaction, not from the base command, because
                ' a SqlCommand's transaction must belong to its own connection.
                .Connection = Transaction.Transaction.Connection
                .Transaction = Transaction.Transaction
                .UpdatedRowSource = UpdateRowSource.Both
                If BaseInsertCommand.Parameters.Count > 0 Then
                    For Each paramSource As SqlParameter In BaseInsertCommand.Parameters
                        Dim strdummy As String = paramSource.SourceColumn.Trim.ToUpper
                        Select Case strdummy
                            Case "NUM_DOC"
                                Dim param As New SqlParameter(paramSource.ParameterName, paramSource.SqlDbType, paramSource.Size, paramSource.SourceColumn)
                                param.Direction = ParameterDirection.InputOutput
                                .Parameters.Add(param)
                            Case Else
                                .Parameters.Add(New SqlParameter(paramSource.ParameterName, paramSource.SqlDbType, paramSource.Size, paramSource.SourceColumn))
                        End Select
                    Next
                End If
            End With
            Return cmd
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_BookDataset.GetBookInsertCommand: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' BaseDeleteCommand supplies only the connection; its text and parameters are not used.
    ''' TableName is formatted straight into the SQL, so the caller chooses which header table is
    ''' affected.
    ''' </summary>
    Public Shared Function GetBookDeleteCommand(ByVal TableName As String, ByVal BaseDeleteCommand As System.Data.SqlClient.SqlCommand) As SqlCommand
        Try
            ' Perform a Logic Delete
            Dim del As New SqlCommand
            With del
                ' Logical delete: the row stays and its number changes sign. For example, 41
                ' becomes -41, and applying the command a second time would make it 41 again.
                .CommandText = String.Format("update {0} set num_doc = num_doc * (-1) where cve_enc = @CVE_ENC", TableName)
                .Connection = BaseDeleteCommand.Connection
                ' The adapter fills @CVE_ENC from the row's CVE_ENC column.
                .Parameters.Add(New SqlParameter("@CVE_ENC", SqlDbType.BigInt, 0, "CVE_ENC"))
            End With
            Return del
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_BookDataset.GetBookDeleteCommand: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Same logical delete, enlisted in the shared transaction and its connection.
    ''' </summary>
    Public Shared Function GetBookDeleteCommand(ByVal TableName As String, ByVal BaseDeleteCommand As System.Data.SqlClient.SqlCommand, ByVal Transaction As CLS_SqlCommandWithTransaction) As SqlCommand
        Try
            ' Perform a Logic Delete
            Dim del As New SqlCommand
            With del
                .CommandText = String.Format("update {0} set num_doc = num_doc * (-1) where cve_enc = @CVE_ENC", TableName)
                .Connection = Transaction.Transaction.Connection
                .Transaction = Transaction.Transaction
                .Parameters.Add(New SqlParameter("@CVE_ENC", SqlDbType.BigInt, 0, "CVE_ENC"))
            End With
            Return del
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_BookDataset.GetBookDeleteCommand: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' The returned command is a clone, so changes made to it later do not alter BaseUpdateCommand.
    ''' </summary>
    Public Shared Function GetBookUpdateCommand(ByVal BaseUpdateCommand As System.Data.SqlClient.SqlCommand) As SqlCommand
        Try
            Dim upd As New SqlCommand
            With upd
                upd = BaseUpdateCommand.Clone
            End With
            Return upd
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_BookDataset.GetBookUpdateCommand: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    Public Shared Function GetBookUpdateCommand(ByVal BaseUpdateCommand As System.Data.SqlClient.SqlCommand, ByVal Transaction As CLS_SqlCommandWithTransaction) As SqlCommand
        Try
            Dim upd As New SqlCommand
            With upd
                ' The clone brings the base command's text, parameters and connection.
                upd = BaseUpdateCommand.Clone
                ' The cloned connection must be the transaction's connection for the command to
                ' run.
                upd.Transaction = Transaction.Transaction
            End With
            Return upd
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_BookDataset.GetBookUpdateCommand: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Detail rows get no counter step. The batch only appends a SELECT of the new identity as
    ''' IdDet, and UpdatedRowSource Both writes it back into the detail row. Every base parameter is
    ''' copied as a plain input parameter.
    ''' </summary>
    Public Shared Function GetBookDetInsertCommand(ByVal BaseInsertCommand As System.Data.SqlClient.SqlCommand) As SqlCommand
        Try
            Dim insert As SqlCommand = BaseInsertCommand
            Dim sqlCommandText As New StringBuilder
            sqlCommandText.AppendLine(insert.CommandText)
            sqlCommandText.AppendLine("Declare @IdDet numeric(9, 0); SET @IdDet = SCOPE_IDENTITY();")
            sqlCommandText.AppendLine("SELECT @IdDet as IdDet;")
            Dim cmd As New SqlCommand
            With cmd
                .CommandText = sqlCommandText.ToString
                .CommandTimeout = BaseInsertCommand.CommandTimeout
                .CommandType = BaseInsertCommand.CommandType
                .Connection = BaseInsertCommand.Connection
                .UpdatedRowSource = UpdateRowSource.Both
                If BaseInsertCommand.Parameters.Count > 0 Then
                    For Each paramSource As SqlParameter In BaseInsertCommand.Parameters
                        .Parameters.Add(New SqlParameter(paramSource.ParameterName, paramSource.SqlDbType, paramSource.Size, paramSource.SourceColumn))
                    Next
                End If
            End With
            Return cmd
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_BookDataset.GetBookDetInsertCommand: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Clone of the base detail update. This method has no transaction overload.
    ''' </summary>
    Public Shared Function GetBookDetUpdateCommand(ByVal BaseUpdateCommand As System.Data.SqlClient.SqlCommand) As SqlCommand
        Try
            Dim upd As New SqlCommand
            With upd
                upd = BaseUpdateCommand.Clone
            End With
            Return upd
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_BookDataset.GetBookDetUpdateCommand: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    Public Shared Function GetBookDetDeleteCommand(ByVal TableName As String, ByVal BaseDeleteCommand As System.Data.SqlClient.SqlCommand) As SqlCommand
        Try
            Dim del As New SqlCommand
            With del
                .CommandText = String.Format("delete from {0} where IdDet = @IdDet", TableName)
                .Connection = BaseDeleteCommand.Connection
                .Parameters.Add(New SqlParameter("@IdDet", SqlDbType.BigInt, 0, "IdDet"))
            End With
            Return del
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_BookDataset.GetBookDetDeleteCommand: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

End Class
End Namespace
