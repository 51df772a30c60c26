' Reads and writes product category records kept in a book's header table, and maps each row to a
' CLS_ProductCategoryInfo. Reads first ask CLS_MAESTRA for the header table name, either by the
' BookName constant or by a caller-supplied book id. They then run SQL through ExecuteDatatable or
' ExecuteScalar with ConnectionString. Writes build a list of CLS_FieldValues column, value and
' type entries and pass it to Functions.InsertinBook or UpdateinBook. A row whose num_doc is not
' above zero counts as deleted: Delete negates num_doc, and FindBy and GetSimpleHelpTable filter
' those rows out.
Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports System.Text
Imports LORVAVEX.EVRERA.DataAccess.SqlHelper

Namespace eBOOK.DataLayer.DefaultBooks

    Public Class CLS_ProductCategoryDAO
        ''' <summary>
        ''' Key passed to GetHeaderTableName and to the write helpers by every overload that takes
        ''' no book id.
        ''' </summary>
        Public Const BookName As String = "eProductCategory"
        ''' <summary>
        ''' Every method reads this when it is called, so a caller can set it after construction and
        ''' before the first query.
        ''' </summary>
        Public Property ConnectionString As String

        Public Sub New()
            ' If CONFIG is Nothing or its SystemConnectionString is empty, ConnectionString stays
            ' Nothing and must be set by the caller.
            If Not PROCNASA.[GLOBAL].CONFIG Is Nothing Then
                If Not String.IsNullOrEmpty(PROCNASA.[GLOBAL].CONFIG.SystemConnectionString) Then
                    ConnectionString = PROCNASA.[GLOBAL].CONFIG.SystemConnectionString
                End If
            End If
        End Sub

        ''' <summary>
        ''' Looks up one record by NUM_DOC and returns Nothing when the header table name is blank
        ''' or no row matches. Unlike FindBy, it applies no num_doc &gt; 0 filter, so a record
        ''' negated by Delete is found only through its negative id.
        ''' </summary>
        Public Overridable Function GetEntityObject(ByVal Id As Integer) As CLS_ProductCategoryInfo
            Dim obj As CLS_ProductCategoryInfo = Nothing
            Try
                Dim cls_entity As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim tableHeaderName As String = cls_entity.GetHeaderTableName(BookName)
                If Not tableHeaderName Is Nothing AndAlso tableHeaderName.Trim() <> "" Then
                    ' Id is an Integer, so it formats as a bare number; Id 7 gives "where NUM_DOC
                    ' = 7".
                    Dim sql As String = String.Format("select * from {0} where {1} = {2};", tableHeaderName, "NUM_DOC", Id)
                    Dim dt As DataTable = ExecuteDatatable(sql, ConnectionString)
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        ' Only the first returned row is mapped, through the DataRow overload.
                        obj = GetEntityObject(dt.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine($"ProductCategory.GetData: {ex.Message}")
                Throw ex
            End Try
            Return obj
        End Function

        ''' <summary>
        ''' Maps one header row. Id and ParentId keep their defaults when their columns are DBNull,
        ''' while DBNull text columns become empty strings through ToString. Every failure,
        ''' including a Nothing row, is rethrown as a new Exception whose message is prefixed with
        ''' this method's name.
        ''' </summary>
        Protected Overridable Function GetEntityObject(ByVal Row As DataRow) As CLS_ProductCategoryInfo
            Try
                Dim obj As CLS_ProductCategoryInfo
                If Not Row Is Nothing Then
                    obj = New CLS_ProductCategoryInfo
                    With obj
                        If Not IsDBNull(Row("NUM_DOC")) Then .Id = CInt(Row("NUM_DOC"))
                        .Code = Row("Code01").ToString().Trim()
                        .Description = Row("Description01").ToString().Trim()
                        .Name = Row("Name01").ToString().Trim()
                        If Not IsDBNull(Row("Parent01")) Then .ParentId = CInt(Row("Parent01"))
                        ' IsActive is set only for a non-null value equal to 1; any other value
                        ' leaves the CLS_ProductCategoryInfo default in place.
                        If Not IsDBNull(Row("IsActive01")) AndAlso Row("IsActive01") = 1 Then .IsActive = True
                    End With

                    Return obj
                Else
                    Throw New Exception("No recibí los parámetros correctamente.")
                End If
            Catch ex As Exception
                Dim err As String = $"CLS_ProductCategoryDAO.GetEntityObject: {ex.Message}"
                Console.WriteLine(err)
                Throw New Exception(err)
            End Try
        End Function
        ''' <summary>
        ''' Adds a record to the book named by BookName and returns whatever InsertinBook returns.
        ''' No NUM_DOC field is sent. A Nothing argument raises directly, without the message
        ''' wrapping that Update adds.
        ''' </summary>
        Public Function Insert(ByVal ProductCategoryInfo As CLS_ProductCategoryInfo) As Integer
            If Not ProductCategoryInfo Is Nothing Then
                Dim fields As New List(Of CLS_FieldValues)
                With ProductCategoryInfo
                    ' Code is tagged FieldType.Clave while the other columns use Texto or Numero;
                    ' the tag travels with the value to InsertinBook.
                    fields.Add(New CLS_FieldValues("Code01", .Code, ModEnums.FieldType.Clave))
                    fields.Add(New CLS_FieldValues("Description01", .Description, ModEnums.FieldType.Texto))
                    fields.Add(New CLS_FieldValues("Name01", .Name, ModEnums.FieldType.Texto))
                    fields.Add(New CLS_FieldValues("Parent01", .ParentId, ModEnums.FieldType.Numero))
                    ' IsActive is stored as 1 or 0, which matches GetEntityObject, where only 1
                    ' reads back as True.
                    fields.Add(New CLS_FieldValues("IsActive01", IIf(.IsActive, 1, 0), ModEnums.FieldType.Numero))
                End With
                Return Functions.InsertinBook(BookName, fields, Nothing, Me.ConnectionString)
            Else
                Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
            End If

        End Function
        ''' <summary>
        ''' Sends NUM_DOC among the fields and also passes Id separately to UpdateinBook as the
        ''' record to change. Any failure is rethrown with the method name prefixed.
        ''' </summary>
        Public Function Update(ByVal ProductCategoryInfo As CLS_ProductCategoryInfo) As Integer
            Try
                If Not ProductCategoryInfo Is Nothing Then
                    Dim fields As New List(Of CLS_FieldValues)
                    With ProductCategoryInfo
                        fields.Add(New CLS_FieldValues("NUM_DOC", .Id, ModEnums.FieldType.Numero))
                        fields.Add(New CLS_FieldValues("Code01", .Code, ModEnums.FieldType.Clave))
                        fields.Add(New CLS_FieldValues("Description01", .Description, ModEnums.FieldType.Texto))
                        fields.Add(New CLS_FieldValues("Name01", .Name, ModEnums.FieldType.Texto))
                        fields.Add(New CLS_FieldValues("Parent01", .ParentId, ModEnums.FieldType.Numero))
                        fields.Add(New CLS_FieldValues("IsActive01", IIf(.IsActive, 1, 0), ModEnums.FieldType.Numero))
                    End With
                    Return Functions.UpdateinBook(BookName, fields, Nothing, ProductCategoryInfo.Id, Me.ConnectionString)
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim err As String = $"CLS_ProductCategoryDAO.Update: {ex.Message}"
                Console.WriteLine(err)
                Throw New Exception(err)
            End Try
        End Function
        ''' <summary>
        ''' Soft delete: the matching row's num_doc is negated, so CategoryId 12 becomes -12, and
        ''' the num_doc &gt; 0 filters in FindBy and GetSimpleHelpTable hide it. The header table is
        ''' resolved from BookId here, not from BookName.
        ''' </summary>
        Public Function Delete(ByVal BookId As Integer, ByVal CategoryId As Integer) As Integer
            Try
                Dim cls_entity As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim tableHeaderName As String = cls_entity.GetHeaderTableName(BookId)
                If Not tableHeaderName Is Nothing AndAlso tableHeaderName.Trim() <> "" Then
                    ' The update and "select @@rowcount" run as one batch, so the scalar is the
                    ' number of rows the update changed; 0 means no row had that id.
                    Dim sql As String = $"update {tableHeaderName} set num_doc = num_doc * -1 where num_doc = {CategoryId} " & _
                   " select @@rowcount"
                    Return CInt(ExecuteScalar(sql, Me.ConnectionString))
                End If
            Catch ex As Exception
                Dim err As String = ex.Message
                Console.WriteLine(err)
                Throw New Exception($"Error en Cls_ProductCategoryDal.Delete : {err}")
            End Try
        End Function
        ''' <summary>
        ''' Query by example: each property that differs from the default of a fresh
        ''' CLS_ProductCategoryInfo adds an equality condition, and the conditions are joined with
        ''' "and". IsActive never filters. Results are ordered by Name01. The result is Nothing, not
        ''' an empty list, when Category is Nothing or no rows match.
        ''' </summary>
        Public Function FindBy(ByVal Category As CLS_ProductCategoryInfo) As List(Of CLS_ProductCategoryInfo)
            Dim result As List(Of CLS_ProductCategoryInfo) = Nothing
            Try
                If Not Category Is Nothing Then
                    Dim cls_entity As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                    Dim tableHeaderName As String = cls_entity.GetHeaderTableName(BookName)
                    If Not String.IsNullOrEmpty(tableHeaderName) Then
                        Dim tmp As New CLS_ProductCategoryInfo
                        Dim whereClause As New StringBuilder
                        Dim sql As String
                        Dim datos As DataTable
                        With Category
                            ' Conditions are added in the order Code, Description, Id, Name,
                            ' Parent. With only Id = 3 and Name = "Tools" set, the clause becomes
                            ' "NUM_DOC = 3 and Name01 = 'Tools' and num_doc > 0". Text comparison
                            ' against the default ignores case.
                            If String.Compare(.Code, tmp.Code, True) <> 0 Then
                                If whereClause.ToString.Trim <> "" Then whereClause.Append(" and ")
                                ' Single quotes are doubled so that O'Neil is written as 'O''Neil'
                                ' inside the SQL literal.
                                whereClause.AppendFormat("{0} = '{1}'", "Code01", Replace(.Code, "'", "''"))
                            End If
                            If String.Compare(.Description, tmp.Description, True) <> 0 Then
                                If whereClause.ToString.Trim <> "" Then whereClause.Append(" and ")
                                whereClause.AppendFormat("{0} = '{1}'", "Description01", Replace(.Description, "'", "''"))
                            End If
                            If .Id <> tmp.Id Then
                                If whereClause.ToString.Trim <> "" Then whereClause.Append(" and ")
                                whereClause.AppendFormat("{0} = {1}", "NUM_DOC", .Id)
                            End If
                            If String.Compare(.Name, tmp.Name, True) <> 0 Then
                                If whereClause.ToString.Trim <> "" Then whereClause.Append(" and ")
                                whereClause.AppendFormat("{0} = '{1}'", "Name01", Replace(.Name, "'", "''"))
                            End If
                            If .ParentId <> tmp.ParentId Then
                                If whereClause.ToString.Trim <> "" Then whereClause.Append(" and ")
                                whereClause.AppendFormat("{0} = {1}", "Parent01", .ParentId)
                            End If
                        End With
                        ' num_doc > 0 is always appended, so negated rows are excluded. With no
                        ' conditions the clause is just "num_doc > 0", and every live row is
                        ' returned.
                        If whereClause.ToString.Trim <> "" Then
                            whereClause.Append(" and num_doc > 0")

                        Else
                            whereClause.Append(" num_doc > 0")
                        End If
                        sql = $"select * from {tableHeaderName} where {whereClause.ToString()} order by Name01;"
                        datos = ExecuteDatatable(sql, ConnectionString)
                        If Not datos Is Nothing AndAlso datos.Rows.Count > 0 Then
                            Dim temp As New List(Of CLS_ProductCategoryInfo)
                            For Each dr As DataRow In datos.Rows
                                ' Rows with a null num_doc are skipped instead of being mapped.
                                If Not IsDBNull(dr("num_doc")) Then
                                    temp.Add(GetEntityObject(dr))
                                End If
                            Next
                            result = temp
                        End If

                    Else
                        ' Raised only when Category was not Nothing and the header table name came
                        ' back null or empty.
                        Throw New Exception("ProductCategory.FindBy: No encontré la tabla de encabezado")
                    End If
                End If
            Catch ex As Exception
                Throw ex
            End Try
            Return result
        End Function
        ''' <summary>
        ''' Returns only the Id, Name and Parent columns of live rows, ordered by Name01. A blank
        ''' header table name, or any query failure, raises an Exception prefixed with this method's
        ''' name.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Dim result As DataTable = Nothing
            Try
                Dim cls_entity As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim tableHeaderName As String = cls_entity.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(tableHeaderName) Then
                    Dim sql As String = $"select num_doc as Id, Name01 as Name, Parent01 as Parent from {tableHeaderName} where num_doc > 0 order by Name01;"
                    result = ExecuteDatatable(sql, ConnectionString)
                Else
                    Throw New Exception($"No encontré la tabla de encabezado del book {BookName}")
                End If
            Catch ex As Exception
                Dim err As String = $"ProductCategory.GetSimpleHelpTable: {ex.Message}"
                Console.WriteLine(err)
                Throw New Exception(err)
            End Try
            Return result

        End Function
        ''' <summary>
        ''' Same mapping as the BookName Insert, but the record goes to the book identified by
        ''' BookId.
        ''' </summary>
        Public Function Insert(ByVal BookId As Integer, ByVal ProductCategoryInfo As CLS_ProductCategoryInfo) As Integer
            If Not ProductCategoryInfo Is Nothing Then
                Dim fields As New List(Of CLS_FieldValues)
                With ProductCategoryInfo
                    fields.Add(New CLS_FieldValues("Code01", .Code, ModEnums.FieldType.Clave))
                    fields.Add(New CLS_FieldValues("Description01", .Description, ModEnums.FieldType.Texto))
                    fields.Add(New CLS_FieldValues("Name01", .Name, ModEnums.FieldType.Texto))
                    fields.Add(New CLS_FieldValues("Parent01", .ParentId, ModEnums.FieldType.Numero))
                    fields.Add(New CLS_FieldValues("IsActive01", IIf(.IsActive, 1, 0), ModEnums.FieldType.Numero))
                End With
                Return Functions.InsertinBook(BookId, fields, Nothing, Me.ConnectionString)
            Else
                Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
            End If

        End Function
        ''' <summary>
        ''' Same as the BookName Update, but UpdateinBook targets the book identified by BookId.
        ''' </summary>
        Public Function Update(ByVal BookId As Integer, ByVal ProductCategoryInfo As CLS_ProductCategoryInfo) As Integer
            Try
                If Not ProductCategoryInfo Is Nothing Then
                    Dim fields As New List(Of CLS_FieldValues)
                    With ProductCategoryInfo
                        fields.Add(New CLS_FieldValues("NUM_DOC", .Id, ModEnums.FieldType.Numero))
                        fields.Add(New CLS_FieldValues("Code01", .Code, ModEnums.FieldType.Clave))
                        fields.Add(New CLS_FieldValues("Description01", .Description, ModEnums.FieldType.Texto))
                        fields.Add(New CLS_FieldValues("Name01", .Name, ModEnums.FieldType.Texto))
                        fields.Add(New CLS_FieldValues("Parent01", .ParentId, ModEnums.FieldType.Numero))
                        fields.Add(New CLS_FieldValues("IsActive01", IIf(.IsActive, 1, 0), ModEnums.FieldType.Numero))
                    End With
                    Return Functions.UpdateinBook(BookId, fields, Nothing, ProductCategoryInfo.Id, Me.ConnectionString)
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim err As String = $"CLS_ProductCategoryDAO.Update: {ex.Message}"
                Console.WriteLine(err)
                Throw New Exception(err)
            End Try
        End Function


    End Class
End Namespace
