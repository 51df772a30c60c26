' Maps the rows of one book's header table (columns num_doc, TreeCfgId, FieldName, FieldDesc and
' ColOrder) to CLS_BookTreeStructFieldInfo objects, and writes them back. Each method resolves the
' table name at call time through Functions.GetHeaderTableName using BookName. The read methods
' build SQL text directly and hand each resulting DataRow to GetEntityObject(Row) for mapping.
' Insert and Update instead pass lists of column, value and type to the Functions book helpers.
' FindBy filters by example, and ClearPreviousFields deletes every row of one tree configuration.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports System.Text


Namespace eBOOK.DataLayer.InternalBooks
Public Class CLS_BookTreeStructFields

    ''' <summary>
    ''' Book key used by every method, both to resolve the header table and to insert or update
    ''' through the Functions helpers.
    ''' </summary>
    Public Const BookName As String = "TreeStructFields_Sist"


    ''' <summary>
    ''' Loads the single row whose num_doc equals Id and maps it with the DataRow overload. Returns
    ''' Nothing when the table name is empty or no row matches. Errors are written to the console
    ''' and rethrown.
    ''' </summary>
    Public Shared Function GetEntityObject(ByVal Id As Long) As CLS_BookTreeStructFieldInfo
        Dim ReturnValue As CLS_BookTreeStructFieldInfo = Nothing
        Try
            Dim Tbl As String = Functions.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(Tbl) Then
                ' Id is inserted unquoted as a number, so Id 42 gives "select * from T where
                ' num_doc = 42;".
                Dim Consulta As String = String.Format("select * from {0} where {1} = {2};", Tbl, "num_doc", Id)
                Dim ResulTable As DataTable = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(Consulta, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                If ResulTable IsNot Nothing AndAlso ResulTable.Rows.Count > 0 Then
                    Dim Row As DataRow = ResulTable.Rows.Item(0)
                    ReturnValue = GetEntityObject(Row)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_ScheduleAppointment.GetEntityObject: {0}", ex.Message))
            Throw ex
        End Try
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Copies the numeric columns only when they are not DBNull, so a null column leaves the new
    ''' instance's value in place. The text columns go through ToString and Trim, so a DBNull there
    ''' becomes an empty string. The row must contain all five columns, and a Nothing row throws.
    ''' </summary>
    Public Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_BookTreeStructFieldInfo
        Try
            Dim ReturnValue As New CLS_BookTreeStructFieldInfo
            If Row IsNot Nothing Then
                With ReturnValue
                    If Not IsDBNull(Row("num_doc")) Then
                        .Id = Row("num_doc")
                    End If
                    If Not IsDBNull(Row("TreeCfgId")) Then
                        .TreeCfgId = Row("TreeCfgId")
                    End If
                    .FieldName = Row("FieldName").ToString.Trim
                    .FieldDescription = Row("FieldDesc").ToString.Trim
                    If Not IsDBNull(Row("ColOrder")) Then
                        .Order = Row("ColOrder")
                    End If
                End With
            Else
                Throw New Exception("No recibí el registro para crear el objeto BookEvent")
            End If
            Return ReturnValue
        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_ScheduleAppointment.GetEntityObject: {0}", ex.Message))
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Sends TreeCfgId, FieldName, FieldDesc and ColOrder but not num_doc. The result is whatever
    ''' InsertinBook returns.
    ''' </summary>
    Public Shared Function Insert(ByVal FieldCfg As CLS_BookTreeStructFieldInfo) As Integer
        Try
            Dim ColValues As New List(Of CLS_FieldValues)
            With FieldCfg
                ColValues.Add(New CLS_FieldValues("TreeCfgId", .TreeCfgId, FieldType.Numero))
                ColValues.Add(New CLS_FieldValues("FieldName", .FieldName, FieldType.Texto))
                ColValues.Add(New CLS_FieldValues("FieldDesc", .FieldDescription, FieldType.Texto))
                ColValues.Add(New CLS_FieldValues("ColOrder", .Order, FieldType.Numero))
            End With
            Return Functions.InsertinBook(BookName, ColValues, Nothing)
        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_ScheduleAppointment.Insert: {0}", ex.Message))
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Unlike Insert, this also sends num_doc and passes .Id as the record to update. Failures are
    ''' logged and reported as -1 instead of being rethrown, so callers must check the result.
    ''' </summary>
    Public Shared Function Update(ByVal FieldCfgInfo As CLS_BookTreeStructFieldInfo) As Long
        Try
            Dim ColVal As New List(Of CLS_FieldValues)
            With FieldCfgInfo
                ColVal.Add(New CLS_FieldValues("num_doc", .Id, FieldType.Numero))
                ColVal.Add(New CLS_FieldValues("TreeCfgId", .TreeCfgId, FieldType.Numero))
                ColVal.Add(New CLS_FieldValues("FieldName", .FieldName, FieldType.Texto))
                ColVal.Add(New CLS_FieldValues("FieldDesc", .FieldDescription, FieldType.Texto))
                ColVal.Add(New CLS_FieldValues("ColOrder", .Order, FieldType.Numero))
                Return Functions.UpdateinBook(BookName, ColVal, Nothing, .Id)
            End With
        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_ScheduleAppointment.Update: {0}", ex.Message))
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Filters by example: each property is compared with a fresh CLS_BookTreeStructFieldInfo, and
    ''' only the ones that differ become conditions joined by "and". For instance, if only TreeCfgId
    ''' = 5 and FieldName = "Nombre" differ, the filter is "TreeCfgId = 5 and FieldName = 'Nombre'
    ''' and num_doc &gt; 0". Returns Nothing, not an empty list, when nothing matches.
    ''' </summary>
    Public Shared Function FindBy(ByVal FieldCfgInfo As CLS_BookTreeStructFieldInfo) As List(Of CLS_BookTreeStructFieldInfo)
        Dim ResulTable As DataTable
        Dim ReturnValue As List(Of CLS_BookTreeStructFieldInfo) = Nothing
        Try
            If FieldCfgInfo IsNot Nothing Then
                Dim Tbl As String = Functions.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(Tbl) Then
                    Dim DefaultValues As New CLS_BookTreeStructFieldInfo
                    Dim Where As New StringBuilder
                    With FieldCfgInfo
                        If .TreeCfgId <> DefaultValues.TreeCfgId Then
                            If Where.ToString.Trim <> "" Then Where.Append(" and ")
                            Where.Append(String.Format("{0} = {1}", "TreeCfgId", .TreeCfgId))
                        End If
                        ' The difference check trims and ignores case, but the condition below
                        ' uses the untrimmed value. Both FieldName values must be non-Nothing
                        ' because Trim is called on them. The same holds for FieldDescription
                        ' below.
                        If .FieldName.Trim.ToUpper <> DefaultValues.FieldName.Trim.ToUpper Then
                            If Where.ToString.Trim <> "" Then Where.Append(" and ")
                            ' Single quotes are doubled to keep the SQL literal intact, so it's
                            ' becomes 'it''s'.
                            Where.Append(String.Format("{0} = '{1}'", "FieldName", .FieldName.Replace("'", "''")))
                        End If
                        If .FieldDescription.Trim.ToUpper <> DefaultValues.FieldDescription.Trim.ToUpper Then
                            If Where.ToString.Trim <> "" Then Where.Append(" and ")
                            Where.Append(String.Format("{0} = '{1}'", "FieldDesc", .FieldDescription.Replace("'", "''")))
                        End If
                        If .Id <> DefaultValues.Id Then
                            If Where.ToString.Trim <> "" Then Where.Append(" and ")
                            Where.Append(String.Format("{0} = {1}", "num_doc", .Id))
                        End If
                        If .Order <> DefaultValues.Order Then
                            If Where.ToString.Trim <> "" Then Where.Append(" and ")
                            Where.Append(String.Format("{0} = {1}", "ColOrder", .Order))
                        End If
                    End With
                    ' This condition is always appended, so the where clause is never empty and
                    ' rows with num_doc of zero or less are always excluded. Results come back
                    ' sorted by ColOrder.
                    If Where.ToString.Trim <> "" Then Where.Append(" and ")
                    Where.Append(String.Format("{0} > 0", "num_doc"))
                    Dim Consulta As String = String.Format("select * from {0} where {1} order by {2}", Tbl, Where.ToString, "ColOrder")
                    ResulTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(Consulta, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    If ResulTable IsNot Nothing AndAlso ResulTable.Rows.Count > 0 Then
                        ReturnValue = New List(Of CLS_BookTreeStructFieldInfo)
                        For Each Row As DataRow In ResulTable.Rows
                            ReturnValue.Add(GetEntityObject(Row))
                        Next
                    End If
                Else
                    Throw New Exception(String.Format("No pude encontrar la tabla de encabezado del book {0}", BookName))
                End If
            Else
                Throw New Exception("No recibí una instacia de campos para organigrama.")
            End If
        Catch ex As Exception
            ' Every failure, including the two validation exceptions above, is rethrown as a new
            ' exception prefixed with the method name.
            Dim msg As String = String.Format("CLS_BoookTreeStructFields.FindBy: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Deletes every row whose TreeCfgId matches. Returns True once the statement runs, even if no
    ''' row matched. A missing table or a database error surfaces as a wrapped exception.
    ''' </summary>
    Public Shared Function ClearPreviousFields(ByVal TreeCfgId As Integer) As Boolean
        Try
            Dim Tbl As String = Functions.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(Tbl) Then
                Dim Consulta As String
                Consulta = String.Format("delete from {0} where {1} = {2};", Tbl, "TreeCfgId", TreeCfgId)
                ' ExecuteScalar only serves to run the delete here, and its result is ignored.
                LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(Consulta, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                Return True
            Else
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_BookTreeStructFields.ClearPreviousFields: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

End Class
End Namespace
