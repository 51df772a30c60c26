' Reads and writes records of the "ProceduresDb" book and turns them into SQL Server stored
' procedures. Every read builds a query against the book's header table and maps the result rows
' into CLS_ProceduresDbInfo objects through the DataRow overload of GetEntityObjects. Inserts and
' updates hand field lists to the shared book functions. Deletion is soft: it negates num_doc, and
' every read filters on num_doc > 0, so deleted rows drop out of the results.
' UpdateBaseStoredProcedure combines a record with its parameter rows from the "ProgramParameters"
' book into a CREATE or ALTER PROCEDURE script and runs it. Instance methods need ConnectionString
' set first; on failure they write the message to the console and rethrow it in a new Exception.
Imports System.Data
Imports System.Data.SqlClient

Imports System.Text
Imports System.Data.OleDb
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.DataLayer.InternalBooks


    ''' <summary>
    ''' Component = CLS_Stored Procedures
    ''' </summary>
    Public Class CLS_ProceduresDbDAL
        ''' <summary>
        ''' Book key used to resolve the header table and passed to InsertinBook and UpdateinBook.
        ''' </summary>
        Public Const BookName As String = "ProceduresDb"
        ''' <summary>
        ''' Resolved once when the instance is built. If the result is empty, most methods throw "No
        ''' encontre la tabla". GetEntityObjectsByName later overwrites this field.
        ''' </summary>
        Dim HeaderTableName As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
        ''' <summary>
        ''' Prefix for generated procedure names. A record named " Report1 " becomes dbo.usp_REPORT1
        ''' after trimming and upper-casing.
        ''' </summary>
        Public Const SPBaseName As String = "usp_"
        Private m_ConnectionString As String
        Public Sub New()
            ' If the global configuration is missing or its connection string is empty,
            ' ConnectionString stays Nothing, and callers must set it before running any query.
            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub
        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
            End Set
        End Property
        ''' <summary>
        ''' GetEntityObjects
        ''' </summary>
        ''' <param name="Row">datarow</param>
        Public Function GetEntityObjects(ByVal Row As DataRow) As CLS_ProceduresDbInfo
            ' Returned unchanged as Nothing when Row is Nothing.
            Dim ProceduresDbInfo As CLS_ProceduresDbInfo = Nothing

            Try

                If Row IsNot Nothing Then
                    ProceduresDbInfo = New CLS_ProceduresDbInfo
                    With ProceduresDbInfo
                        ' Each column is copied only when it is not DBNull, so a null column
                        ' leaves that property at its default. Row.Item throws if the column is
                        ' absent, so rows from a projection that renames columns, such as
                        ' GetSimpleTableHelp's, cannot be mapped here.
                        If Not IsDBNull(Row.Item("Code")) Then
                            .Code = CType(Row.Item("Code"), String)
                        End If
                        If Not IsDBNull(Row.Item("Description")) Then
                            .Description = CType(Row.Item("Description"), String)
                        End If
                        If Not IsDBNull(Row.Item("NUM_DOC")) Then
                            ' The header key NUM_DOC becomes Id. The cast needs a value
                            ' convertible to Integer.
                            .Id = CType(Row.Item("NUM_DOC"), Integer)
                        End If
                        If Not IsDBNull(Row.Item("Name")) Then
                            .Name = CType(Row.Item("Name"), String)
                        End If
                        If Not IsDBNull(Row.Item("StoredProcedure")) Then
                            .StoredProcedure = CType(Row.Item("StoredProcedure"), String)
                        End If

                    End With
                End If
            Catch ex As Exception
                ' The rethrown Exception carries only the original message text. It does not keep
                ' the original exception as an inner exception.
                Dim dataMessage As String = String.Format("{0}", ex.Message)
                Console.WriteLine(dataMessage)
                Throw New Exception(dataMessage)
            End Try
            Return ProceduresDbInfo
        End Function
        ''' <summary>
        ''' GetEntityObjects
        ''' </summary>
        ''' <param name="Id">Id</param>
        Public Function GetEntityObjects(ByVal Id As Integer) As CLS_ProceduresDbInfo
            Dim ProceduresDbInfo As CLS_ProceduresDbInfo = Nothing
            Try
                ' An Id of zero or less returns Nothing without querying, because deleted rows
                ' hold negative num_doc values.
                If Id > 0 Then
                    If Not String.IsNullOrEmpty(HeaderTableName) Then
                        ' Id is an Integer, so it is formatted as a bare numeric literal. The
                        ' extra num_doc > 0 still excludes deleted rows.
                        Dim selecString As String = String.Format("Select * from {0} where num_doc = {1} and num_doc >0", HeaderTableName, Id)
                        Dim Table As DataTable = SqlHelper.ExecuteDatatable(selecString, ConnectionString)
                        If Table IsNot Nothing AndAlso Table.Rows.Count > 0 Then
                            ' If several rows match, only the first one is mapped.
                            ProceduresDbInfo = GetEntityObjects(Table.Rows(0))
                        End If
                    Else
                        ' Raised inside the Try, so the Catch below wraps it a second time with
                        ' the same message.
                        Throw New Exception(String.Format("No encontre la tabla {0}", HeaderTableName))
                    End If
                End If

            Catch ex As Exception
                Dim dataMessage As String = String.Format("{0}", ex.Message)
                Console.WriteLine(dataMessage)
                Throw New Exception(dataMessage)
            End Try
            Return ProceduresDbInfo
        End Function
        ''' <summary>
        ''' GetEntityObjects
        ''' </summary>
        ''' <param name="Code">Code</param>
        Public Function GetEntityObjects(ByVal Code As String) As CLS_ProceduresDbInfo
            Dim ProceduresDbInfo As CLS_ProceduresDbInfo = Nothing
            Try
                If Not String.IsNullOrEmpty(HeaderTableName) Then
                    ' Code is passed through Funciones.sqlEscape before being placed in quotes.
                    ' Only active rows are considered, and only the first match is returned.
                    Dim selecString As String = String.Format("Select * from {0} where {1} = '{2}' and num_doc >0", HeaderTableName, "Code", Funciones.sqlEscape(Code))
                    Dim Table As DataTable = SqlHelper.ExecuteDatatable(selecString, ConnectionString)
                    If Table IsNot Nothing AndAlso Table.Rows.Count > 0 Then
                        ProceduresDbInfo = GetEntityObjects(Table.Rows(0))
                    End If
                Else
                    Throw New Exception(String.Format("No encontre la tabla {0}", HeaderTableName))
                End If
            Catch ex As Exception
                Dim dataMessage As String = String.Format("{0}", ex.Message)
                Console.WriteLine(dataMessage)
                Throw New Exception(dataMessage)
            End Try
            Return ProceduresDbInfo
        End Function
        ''' <summary>
        ''' GetEntityLists
        ''' </summary>
        ''' <param name="Code">Code</param>
        Public Function GetEntityLists(ByVal Code As String) As List(Of CLS_ProceduresDbInfo)
            Dim entityLists As List(Of CLS_ProceduresDbInfo) = Nothing
            Try
                If Not String.IsNullOrEmpty(HeaderTableName) Then
                    ' Unlike the single-object lookup, this returns every active row with this
                    ' Code, in ascending num_doc order.
                    Dim selecString As String = String.Format("Select * from {0} where {1} = '{2}' and num_doc >0 order by num_doc", HeaderTableName, "Code", Funciones.sqlEscape(Code))
                    Dim table As DataTable = SqlHelper.ExecuteDatatable(selecString, ConnectionString)
                    Dim listData As List(Of CLS_ProceduresDbInfo) = New List(Of CLS_ProceduresDbInfo)
                    For Each Row As DataRow In table.Rows
                        listData.Add(GetEntityObjects(Row))
                    Next
                    ' An empty list, not Nothing, comes back when no rows match.
                    entityLists = listData
                Else
                    Throw New Exception(String.Format("No encontre la tabla {0}", HeaderTableName))
                End If
            Catch ex As Exception
                Dim dataMessage As String = String.Format("{0}", ex.Message)
                Console.WriteLine(dataMessage)
                Throw New Exception(dataMessage)
            End Try
            Return entityLists
        End Function
        ''' <summary>
        ''' Returns every active record without ordering, or an empty list when the table has no
        ''' active rows.
        ''' </summary>
        Public Function GetEntityObjects() As List(Of CLS_ProceduresDbInfo)
            Dim entityLists As List(Of CLS_ProceduresDbInfo) = Nothing
            Try
                Dim listData As New List(Of CLS_ProceduresDbInfo)
                If Not String.IsNullOrEmpty(HeaderTableName) Then
                    Dim selecString As String = String.Format("Select * from {0} where num_doc >0", HeaderTableName)
                    Dim table As DataTable = SqlHelper.ExecuteDatatable(selecString, ConnectionString)
                    If table IsNot Nothing AndAlso table.Rows.Count > 0 Then
                        For Each row As DataRow In table.Rows
                            listData.Add(GetEntityObjects(row))
                        Next
                    End If
                    entityLists = listData
                Else
                    ' The message names the book rather than the table, because the table name is
                    ' empty at this point.
                    Throw New Exception(String.Format("No encontre la tabla {0}", BookName))
                End If
            Catch ex As Exception
                Dim dataMessage As String = String.Format("{0}", ex.Message)
                Console.WriteLine(dataMessage)
                Throw New Exception(dataMessage)
            End Try
            Return entityLists
        End Function

        ''' <summary>
        ''' Insert
        ''' </summary>
        ''' <param name="ProceduresDbInfo">CLS_ProceduresDbInfo</param>
        Public Function Insert(ByVal ProceduresDbInfo As CLS_ProceduresDbInfo) As Integer
            ' Stays 0 when the argument is Nothing. IsValidForInsert throws instead of returning
            ' False, so invalid data surfaces as an exception rather than as a 0 result.
            Dim Id As Integer
            Try
                If ProceduresDbInfo IsNot Nothing AndAlso IsValidForInsert(ProceduresDbInfo) Then
                    Dim fieldValues As List(Of CLS_FieldValues) = New List(Of CLS_FieldValues)
                    With ProceduresDbInfo
                        ' No NUM_DOC is supplied, unlike in Update. Whatever InsertinBook returns
                        ' becomes this method's result.
                        fieldValues.Add(New CLS_FieldValues("Code", .Code, FieldType.Texto))
                        fieldValues.Add(New CLS_FieldValues("Description", .Description, FieldType.Texto))
                        fieldValues.Add(New CLS_FieldValues("Name", .Name, FieldType.Texto))
                        fieldValues.Add(New CLS_FieldValues("StoredProcedure", .StoredProcedure, FieldType.Texto))
                    End With
                    Id = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.InsertinBook(BookName, fieldValues, Nothing)
                End If

            Catch ex As Exception
                Dim dataMessage As String = String.Format("{0}", ex.Message)
                Console.WriteLine(dataMessage)
                Throw New Exception(dataMessage)
            End Try
            Return Id
        End Function
        ''' <summary>
        ''' Update
        ''' </summary>
        ''' <param name="ProceduresDbInfo">CLS_ProceduresDbInfo</param>
        Public Function Update(ByVal ProceduresDbInfo As CLS_ProceduresDbInfo) As Integer
            Dim Id As Integer
            Try
                If ProceduresDbInfo IsNot Nothing Then
                    Dim fieldValues As List(Of CLS_FieldValues) = New List(Of CLS_FieldValues)
                    With ProceduresDbInfo
                        ' Update sends NUM_DOC as a numeric field and also passes the Id
                        ' separately as the record key.
                        fieldValues.Add(New CLS_FieldValues("NUM_DOC", CStr(.Id), FieldType.Numero))
                        fieldValues.Add(New CLS_FieldValues("Code", .Code, FieldType.Texto))
                        fieldValues.Add(New CLS_FieldValues("Description", .Description, FieldType.Texto))
                        fieldValues.Add(New CLS_FieldValues("Name", .Name, FieldType.Texto))
                        fieldValues.Add(New CLS_FieldValues("StoredProcedure", .StoredProcedure, FieldType.Texto))
                    End With
                    ' No duplicate-name check runs here. The name check in IsValidForInsert
                    ' applies only on insert.
                    Id = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.UpdateinBook(BookName, fieldValues, Nothing, ProceduresDbInfo.Id)
                End If

            Catch ex As Exception
                Dim dataMessage As String = String.Format("{0}", ex.Message)
                Console.WriteLine(dataMessage)
                Throw New Exception(dataMessage)
            End Try
            Return Id
        End Function

        Public Function Delete(ByVal Id As Integer) As Integer
            Try
                If Not String.IsNullOrEmpty(HeaderTableName) Then
                    ' Soft delete by negation: num_doc 15 becomes -15, which hides the row from
                    ' every read. @@RowCount returns 1 when the row was found and 0 when it was
                    ' not. Calling again with -15 would match the negated row and turn it back
                    ' into 15.
                    Dim deleteString As String = String.Format("update {0} set Num_Doc = Num_doc * -1 where num_Doc = {1}; select @@RowCount", HeaderTableName, Id)

                    Return CInt(SqlHelper.ExecuteScalar(deleteString, ConnectionString))
                Else
                    Throw New Exception(String.Format("No encontre la tabla {0}", BookName))
                End If
            Catch ex As Exception
                Dim dataMessage As String = String.Format("{0}", ex.Message)
                Console.WriteLine(dataMessage)
                Throw New Exception(dataMessage)
            End Try
        End Function
        Public Function GetSimpleTableHelp() As DataTable
            Dim table As DataTable = Nothing
            Try
                If Not String.IsNullOrEmpty(HeaderTableName) Then
                    ' Columns are aliased to Id, Nombre, Descripcion and Procedimiento, and only
                    ' active rows are included. Returns Nothing without throwing when the table
                    ' name is empty.
                    Dim selecString As String = String.Format("Select Num_Doc as Id, Name as Nombre, Description as Descripcion, StoredProcedure as Procedimiento from {0} where Num_Doc > 0;", HeaderTableName)
                    table = SqlHelper.ExecuteDatatable(selecString, ConnectionString)
                End If
            Catch ex As Exception
                ' Unlike the other methods, nothing is written to the console before rethrowing.
                Throw New Exception(ex.Message)
            End Try
            Return table
        End Function
        ''' <summary>
        ''' Either returns True or throws. A Nothing Name raises an exception at Trim. Uniqueness is
        ''' checked only among active rows, so the name of a soft-deleted record can be reused.
        ''' </summary>
        Public Function IsValidForInsert(ByVal ProceduresInfo As CLS_ProceduresDbInfo) As Boolean

            If ProceduresInfo.Name.Trim = "" Then
                Throw New Exception("Debe seleccionar un nombre para el reporte.")
            End If

            ' The placeholders are reversed: {0} is the escaped name and {1} is the table. The
            ' query returns 1 if any active row already has this name, otherwise 0.
            Dim sqlText As String = String.Format("if exists(select Num_Doc from {1} where name = '{0}' and num_doc > 0 ) select 1; else select 0;", Funciones.sqlEscape(ProceduresInfo.Name), HeaderTableName)
            Dim rowcount As Integer = CInt(SqlHelper.ExecuteScalar(sqlText, ConnectionString))
            If rowcount = 1 Then
                Throw New Exception("El nombre del reporte ya está en uso, favor de elegir otro nombre.")
            End If
            Return True
        End Function
        ''' <summary>
        ''' Returns True whenever it runs to completion. Any failure surfaces as an exception
        ''' instead of False.
        ''' </summary>
        Public Function UpdateBaseStoredProcedure(ByVal ProcedureInfo As CLS_ProceduresDbInfo) As Boolean
            Dim result As Boolean

            'Generamos el encabezado del stored procedure.
            Dim ParameterTableName As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("ProgramParameters")

            ' Fetches the parameter definitions linked to this procedure's Id, active rows only.
            Dim sqlText As String = String.Format("select Name, FieldType, [Type] from " & ParameterTableName & " where ProcedureId = {0} and Num_doc >0 ", ProcedureInfo.Id)
            Dim table As DataTable = SqlHelper.ExecuteDatatable(sqlText, ConnectionString)
            Dim Params As New StringBuilder

            If table IsNot Nothing AndAlso table.Rows.Count > 0 Then

                For Each row As DataRow In table.Rows
                    ' Rows with a blank FieldType are skipped, and so are unrecognised types in
                    ' Case Else.
                    If row("FieldType").ToString.Trim = "" Then

                    Else
                        ' TEXTO maps to nvarchar(1000), FECHA to datetime, CLAVE to nvarchar(50)
                        ' and NUMERO to float. A comma is prefixed once Params already holds text.
                        ' A Type equal to "ENTRADA", ignoring case, gives an input parameter; any
                        ' other Type adds OUTPUT. For example, (@From, FECHA, ENTRADA) followed by
                        ' (@Total, NUMERO, SALIDA) gives " @From datetime,  @Total float OUTPUT".
                        ' Names are used exactly as stored, so they must already include the @.
                        Select Case row("FieldType").ToString.Trim.ToUpper
                            Case "TEXTO"
                                Params.AppendFormat("{0} {1} nvarchar(1000){2}", IIf(Params.ToString.Trim <> "", ", ", ""), row("Name").ToString.Trim, IIf(String.Compare(row("Type").ToString, "ENTRADA", True) = 0, "", " OUTPUT"))
                            Case "FECHA"
                                Params.AppendFormat("{0} {1} datetime{2}", IIf(Params.ToString.Trim <> "", ", ", ""), row("Name").ToString.Trim, IIf(String.Compare(row("Type").ToString, "ENTRADA", True) = 0, "", " OUTPUT"))
                            Case "CLAVE"
                                Params.AppendFormat("{0} {1} nvarchar(50){2}", IIf(Params.ToString.Trim <> "", ", ", ""), row("Name").ToString.Trim, IIf(String.Compare(row("Type").ToString, "ENTRADA", True) = 0, "", " OUTPUT"))
                            Case "NUMERO"
                                Params.AppendFormat("{0} {1} float{2}", IIf(Params.ToString.Trim <> "", ", ", ""), row("Name").ToString.Trim, IIf(String.Compare(row("Type").ToString, "ENTRADA", True) = 0, "", " OUTPUT"))
                            Case Else

                        End Select
                    End If

                Next
            End If


            ' OBJECT_ID returns NULL when dbo.usp_NAME does not exist, so the scalar result is 1
            ' for an existing procedure and 0 otherwise.
            sqlText = "IF OBJECT_ID('dbo.usp_" & Funciones.sqlEscape(ProcedureInfo.Name.Trim.ToUpper) & "') IS NOT NULL SELECT 1 AS REPONSE ELSE SELECT 0 AS RESPONSE;"
            Dim response As Integer = CInt(SqlHelper.ExecuteScalar(sqlText, ConnectionString))
            Dim sqlStoredProcedure As String = ""
            Dim isCreated As Boolean
            ' ALTER is used for an existing procedure, so calling this again redefines the
            ' procedure instead of failing the way a second CREATE would.
            If response = 1 Then

                sqlStoredProcedure = String.Format("ALTER PROCEDURE [dbo].[{0}{1}] ", SPBaseName, ProcedureInfo.Name.Trim.ToUpper)
                isCreated = True
            Else
                sqlStoredProcedure = String.Format("CREATE PROCEDURE [dbo].[{0}{1}] ", SPBaseName, ProcedureInfo.Name.Trim.ToUpper)
                isCreated = False
            End If

            Dim CreateStatement As New StringBuilder
            ' Only comment lines come before CREATE or ALTER. This matters because SQL Server
            ' requires CREATE/ALTER PROCEDURE to be the first statement in its batch.
            CreateStatement.AppendLine("-- Author:" & vbTab & vbTab & "MINETRA Code Generator")
            ' Now is formatted with the current culture.
            CreateStatement.AppendLine(String.Format("-- Create date: {0}", Now))
            CreateStatement.AppendLine("-- Clase/Modulo: Ralrira.eBook.CLS_Report.UpdateBaseStoredProcedure")
            CreateStatement.AppendLine("-- =============================================")
            CreateStatement.AppendLine(sqlStoredProcedure)
            If Params.ToString.Trim <> "" Then
                CreateStatement.AppendLine(Params.ToString)
            End If
            CreateStatement.AppendLine("AS")
            CreateStatement.AppendLine("BEGIN")

            ' The record's StoredProcedure text is inserted verbatim as the body between BEGIN and
            ' END. It must be valid T-SQL that uses the declared parameters.
            CreateStatement.Append(ProcedureInfo.StoredProcedure)

            CreateStatement.AppendLine("")
            CreateStatement.AppendLine("END")


            ' When SqlHelper.CHKConnections is set, the script runs through SqlHelper. Otherwise
            ' it opens its own connection and runs inside a ReadCommitted transaction.
            If SqlHelper.CHKConnections IsNot Nothing Then
                SqlHelper.ExecuteNonQuery(CreateStatement.ToString, ConnectionString)
            Else
                Using Connection As New SqlConnection(ConnectionString)
                    Connection.Open()
                    Dim Trans As SqlTransaction = Connection.BeginTransaction(IsolationLevel.ReadCommitted)
                    Try
                        Using comand As New SqlCommand(CreateStatement.ToString, Connection, Trans)
                            comand.ExecuteNonQuery()
                        End Using

                    Catch
                        ' response held 0 or 1 from the existence check. Setting it to -1 marks
                        ' the failure so the Finally block rolls back instead of committing before
                        ' the exception propagates.
                        response = -1
                        Throw
                    Finally
                        If response >= 0 Then
                            'Hacemos el Commit de la transacci¢n si todo esta bien.
                            Trans.Commit()
                        Else
                            'Hacemos el RollBack de la transacci¢n si hubo errores.
                            Trans.Rollback()
                        End If
                        ' The Using block would also dispose the connection. This closes it
                        ' earlier, after commit or rollback.
                        If Connection IsNot Nothing Then
                            Connection.Close()
                        End If
                    End Try
                End Using
            End If
            result = True
            Return result
        End Function
        ''' <summary>
        ''' Shared and does not execute anything. It returns script text that widens the
        ''' StoredProcedure column to nvarchar(max) when the column's maximum length is 4000 or
        ''' less. Returns Nothing when the table name is empty or any exception occurs.
        ''' </summary>
        Public Shared Function UpdateTableShema() As String
            Try

                Dim SQL As New StringBuilder
                ' A Shared method cannot reach the instance field HeaderTableName, so it resolves
                ' the table name again from the constant.
                Dim GBookName As String = BookName
                Dim TableName As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName(GBookName)

                If Not String.IsNullOrEmpty(TableName) Then

                    With SQL
                        .AppendLine(String.Format("if exists(select * from information_schema.columns where table_name = '{0}' and column_name = '{1}' and character_maximum_length <= 4000)", TableName, "StoredProcedure"))
                        .AppendLine(String.Format("alter table [{0}] alter column [{1}] nvarchar(Max) not null;", TableName, "StoredProcedure"))
                    End With

                    Return SQL.ToString
                End If
            Catch ex As Exception

            End Try
            Return Nothing

        End Function

        ''' <summary>
        ''' Despite the parameter's name, this matches on the Name column. It returns the first
        ''' active row with that name, or Nothing.
        ''' </summary>
        Function GetEntityObjectsByName(ByVal Code As String) As CLS_ProceduresDbInfo
            Dim ProceduresDbInfo As CLS_ProceduresDbInfo = Nothing
            Try
                If Not String.IsNullOrEmpty(HeaderTableName) Then
                    Dim MaestraDTL As New CLS_MAESTRA With {
                    .ConnectionString = ConnectionString
                    }
                    ' Re-resolves the table through CLS_MAESTRA using this instance's connection
                    ' and stores the result in the instance field, so every later call on this
                    ' object uses that value.
                    HeaderTableName = MaestraDTL.GetHeaderTableName(BookName)
                    Dim selecString As String = String.Format("Select * from {0} where {1} = '{2}' and num_doc >0", HeaderTableName, "Name", Funciones.sqlEscape(Code))
                    Dim Table As DataTable = SqlHelper.ExecuteDatatable(selecString, ConnectionString)
                    If Table IsNot Nothing AndAlso Table.Rows.Count > 0 Then
                        ProceduresDbInfo = GetEntityObjects(Table.Rows(0))
                    End If
                Else
                    Throw New Exception(String.Format("No encontre la tabla {0}", HeaderTableName))
                End If
            Catch ex As Exception
                Dim dataMessage As String = String.Format("{0}", ex.Message)
                Console.WriteLine(dataMessage)
                Throw New Exception(dataMessage)
            End Try
            Return ProceduresDbInfo
        End Function

    End Class


End Namespace
