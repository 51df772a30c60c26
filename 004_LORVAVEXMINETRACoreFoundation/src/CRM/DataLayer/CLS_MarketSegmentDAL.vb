' Reads and writes market segment records kept in a book, whose physical header table is looked up
' by name through Functions.GetHeaderTableName before each query. Reads build SQL text, run it
' through SQL.SQLDisconectedSchema.ExecuteDatatable against CONFIG.SystemConnectionString, and map
' each DataRow to a CLS_MarketSegmentInfo with the row overload of GetEntityObject, which both
' GetEntityObject(Id) and FindBy reuse. Writes do not build SQL; they hand Code, Description and
' Name as field-value lists to Functions.InsertinBook and Functions.UpdateinBook. Each public
' method writes failures to the console and rethrows a new Exception whose message is prefixed
' with the class and method name.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA.GLOBAL

Namespace CRM.DataLayer
''' <summary>
''' Class DAL of MarketSegment.
''' </summary>
Public Class CLS_MarketSegmentDAL

#Region "Properties"
    ''' <summary>
    ''' Book name handed to GetHeaderTableName, InsertinBook and UpdateinBook; every method here
    ''' reads or writes through this one book.
    ''' </summary>
    Public Const BookName As String = "iCRM_Segment"
#End Region

#Region "Methods"

    ''' <summary>
    ''' Get an instance of a specified MarketSegment, using the Id.
    ''' </summary>
    Public Shared Function GetEntityObject(ByVal Id As Integer) As CLS_MarketSegmentInfo
        ' Stays Nothing when no row has this num_doc, so a missing record returns Nothing rather
        ' than throwing.
        Dim Segment As CLS_MarketSegmentInfo = Nothing

        Try

            Dim tableName As String = Functions.GetHeaderTableName(BookName)

            If Not String.IsNullOrEmpty(tableName) Then
                ' Id is an Integer, so it is formatted as a bare number; unlike FindBy and
                ' GetSimpleHelpTable, no num_doc > 0 filter applies here, so an Id of 0 or below
                ' can still match a row.
                Dim query As String = String.Format("select * from {0} where num_doc = {1}", tableName, Id)
                Dim dt As DataTable = SQL.SQLDisconectedSchema.ExecuteDatatable(query, CONFIG.SystemConnectionString)

                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    ' Only the first row is mapped. Errors from the row overload arrive already
                    ' prefixed and are prefixed again by this method's catch, giving
                    ' 'MarketSegmentDAL.GetEntityObject: MarketSegmentDAL.GetEntityObject:
                    ' <message>'.
                    Segment = GetEntityObject(dt.Rows(0))
                End If
            Else
                ' Raised inside the Try, so the catch below wraps this message too.
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
            End If

        Catch ex As Exception
            ' The new Exception is built from the message alone, with no inner exception, so
            ' callers cannot catch the original exception type.
            Dim fullErrMsg As String = String.Format("MarketSegmentDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(fullErrMsg)
            Throw New Exception(fullErrMsg)
        End Try

        Return Segment
    End Function

    ''' <summary>
    ''' Retorna instancia de una estructura MarketSegmentInfo con los valores provenientes de un DataRow de una consulta.
    ''' </summary>
    ''' <remarks>La utilizo en consultas con criterios variables, donde tengo que seleccionar distintas columnas.</remarks>
    Public Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_MarketSegmentInfo

        Try
            If Row IsNot Nothing Then
                Dim Segment As New CLS_MarketSegmentInfo()
                With Segment
                    ' DBNull.ToString returns an empty string, so NULL text columns become empty
                    ' strings; the row must still contain Description, num_doc, Name and Code
                    ' columns or Item throws.
                    .Description = Row.Item("Description").ToString.Trim()
                    ' A NULL num_doc leaves Id at whatever the new instance starts with.
                    If Not IsDBNull(Row.Item("num_doc")) Then .Id = CLng(Row.Item("num_doc"))
                    .Name = Row.Item("Name").ToString.Trim()
                    .Code = Row.Item("Code").ToString.Trim()
                End With
                Return Segment
            Else
                Throw New Exception("No recibí el parámetro correctamente.")
            End If
        Catch ex As Exception
            Dim fullErrMsg As String = String.Format("MarketSegmentDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(fullErrMsg)
            Throw New Exception(fullErrMsg)
        End Try

    End Function

    ''' <summary>
    ''' Insert a specified MarketSegment, returning the Id.
    ''' </summary>
    ''' <param name="nSegment">The instance of MarketSegmentInfo Entity Object.</param>
    Public Shared Function Insert(ByVal nSegment As CLS_MarketSegmentInfo) As Integer
        Try
            If nSegment IsNot Nothing Then
                With nSegment
                    ' num_doc is not sent; the Integer returned by InsertinBook is passed back
                    ' unchanged as this method's result.
                    Dim oFieldValuesList As New List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)
                    oFieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Code", .Code, ModEnums.FieldType.Texto))
                    oFieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Description", .Description, ModEnums.FieldType.Texto))
                    oFieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Name", .Name, ModEnums.FieldType.Texto))

                    Return Functions.InsertinBook(BookName, oFieldValuesList, Nothing)

                End With
            Else
                Throw New Exception("No recibí los parámetros para realizar esta operación.")
            End If
        Catch ex As Exception
            Dim fullErrMsg As String = String.Format("MarketSegmentDAL.Insert: {0}", ex.Message)
            Console.WriteLine(fullErrMsg)
            Throw New Exception(fullErrMsg)
        End Try
    End Function

    ''' <summary>
    ''' Updates an instance Of MarketSegment.
    ''' </summary>
    ''' <param name="nSegment">The instance of MarketSegmentInfo Entity Object to update.</param>
    Public Shared Function Update(ByVal nSegment As CLS_MarketSegmentInfo) As Integer
        Try
            If nSegment IsNot Nothing Then
                With nSegment

                    Dim oFieldValuesList As New List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)
                    oFieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Code", .Code, ModEnums.FieldType.Texto))
                    oFieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Description", .Description, ModEnums.FieldType.Texto))
                    ' Unlike Insert, Update also sends num_doc, converted with CStr and tagged
                    ' Numero; the same Id is passed again as UpdateinBook's last argument.
                    oFieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("num_doc", CStr(.Id), ModEnums.FieldType.Numero))
                    oFieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Name", .Name, ModEnums.FieldType.Texto))

                    Return Functions.UpdateinBook(BookName, oFieldValuesList, Nothing, nSegment.Id)
                End With

            Else
                Throw New Exception("No recibí los parámetros para realizar esta operación.")
            End If

        Catch ex As Exception
            Dim fullErrMsg As String = String.Format("MarketSegmentDAL.Update: {0}", ex.Message)
            Console.WriteLine(fullErrMsg)
            Throw New Exception(fullErrMsg)
        End Try
    End Function

    ''' <summary>
    ''' Retrieve a list of a specified MarketSegment, by certain Segment values.
    ''' </summary>
    ''' <param name="Segment">Instance of MarketSegmentInfo.</param>
    ''' <returns>Returns a List(Of MarketSegmentInfo)</returns>
    Public Shared Function FindBy(ByVal Segment As CLS_MarketSegmentInfo) As List(Of CLS_MarketSegmentInfo)
        Dim Lista As List(Of CLS_MarketSegmentInfo) = Nothing

        Try

            If Segment IsNot Nothing Then

                Dim tableName As String = Functions.GetHeaderTableName(BookName)

                ' If the header table name comes back empty, FindBy skips the query and returns
                ' Nothing without throwing, unlike GetEntityObject and GetSimpleHelpTable.
                If Not String.IsNullOrEmpty(tableName) Then

                    'Limpiar los valores para validar como estan en la tabla.
                    Dim defaultValues As New CLS_MarketSegmentInfo()

                    ' A fresh CLS_MarketSegmentInfo serves as the 'not set' reference: each
                    ' property of Segment that differs from the new instance's value becomes one
                    ' equality filter, and properties left at that value are ignored.
                    Dim sqlWhere As StringBuilder = New StringBuilder

                    With Segment

                        ' The test ignores case and outer spaces, so a value differing from the
                        ' default only in those adds no filter; the filter itself uses the
                        ' original untrimmed value passed through sqlEscape.
                        If .Code.Trim.ToUpper <> defaultValues.Code.Trim.ToUpper Then
                            ' Adds ' and ' only when a filter is already present, so the clause
                            ' never starts with a connector.
                            If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                            sqlWhere.Append(String.Format("{0} = '{1}'", "Code", PROCNASA.Funciones.sqlEscape(.Code)))
                        End If

                        If .Description.Trim.ToUpper <> defaultValues.Description.Trim.ToUpper Then
                            If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                            sqlWhere.Append(String.Format("{0} = '{1}'", "Description", PROCNASA.Funciones.sqlEscape(.Description)))
                        End If

                        ' Id is compared exactly, with no trimming or case rules, and is written
                        ' unquoted, e.g. num_doc = 7.
                        If .Id <> defaultValues.Id Then
                            If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                            sqlWhere.Append(String.Format("{0} = {1}", "num_doc", .Id))
                        End If

                        If .Name.Trim.ToUpper <> defaultValues.Name.Trim.ToUpper Then
                            If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                            sqlWhere.Append(String.Format("{0} = '{1}'", "Name", PROCNASA.Funciones.sqlEscape(.Name)))
                        End If

                    End With

                    ' Same separator rule, placed before the fixed num_doc > 0 term.
                    If Not String.IsNullOrEmpty(sqlWhere.ToString()) Then sqlWhere.Append(" and ")

                    ' Always appended, so the WHERE clause is never empty. If only Code 'R1' and
                    ' Name 'Retail' differ from the defaults, the clause is Code = 'R1' and Name =
                    ' 'Retail' and num_doc > 0; with nothing set it is just num_doc > 0 and every
                    ' positive row is returned.
                    sqlWhere.Append("num_doc > 0")

                    Dim strSQL As String

                    strSQL = String.Format("select * from {0} where {1} order by {2};", tableName, sqlWhere.ToString(), "Description")

                    Dim dt As DataTable = SQL.SQLDisconectedSchema.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)

                    ' When the query returns no rows, Lista stays Nothing rather than an empty
                    ' list, so callers must test for Nothing.
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        Dim lstEntities As New List(Of CLS_MarketSegmentInfo)
                        For Each row As DataRow In dt.Rows
                            'Cargar los objetos con los datos obtenidos en la consulta
                            lstEntities.Add(GetEntityObject(row))
                        Next

                        Lista = lstEntities
                    End If
                End If
            Else
                Throw New Exception("No recibí una referencia del objeto Segment")
            End If

        Catch ex As Exception
            Dim fullErrMsg As String = String.Format("MarketSegmentDAL.FindBy: {0}", ex.Message)
            Console.WriteLine(fullErrMsg)
            Throw New Exception(fullErrMsg)
        End Try

        Return Lista
    End Function

    ''' <summary>
    ''' Retrieve a simple HelpTable of a book, containg the id an a concatenation of Code & Name in a Segment field.
    ''' </summary>
    Public Shared Function GetSimpleHelpTable() As DataTable

        Try
            Dim tableName As String = Functions.GetHeaderTableName(BookName)

            If Not String.IsNullOrEmpty(tableName) Then
                Dim sbSQL As New StringBuilder

                ' Builds a two-column lookup: num_doc plus Code and Name joined by ' - ', so Code
                ' 'R1' and Name 'Retail' give Segment = 'R1 - Retail'.
                sbSQL.Append(String.Format("select {0}, {1} + ' - ' + {2} as Segment ", "num_doc", "Code", "Name"))
                sbSQL.Append(String.Format("from {0} ", tableName))
                ' Rows with num_doc of 0 or below are left out, and rows are sorted by Description
                ' even though that column is not returned.
                sbSQL.Append(String.Format("where num_doc > 0 order by {0}", "Description"))

                Return SQL.SQLDisconectedSchema.ExecuteDatatable(sbSQL.ToString(), CONFIG.SystemConnectionString)
            Else
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
            End If

        Catch ex As Exception
            Dim fullErrMsg As String = String.Format("MarketSegmentDAL.GetSimpleHelpTable: {0}", ex.Message)
            Console.WriteLine(fullErrMsg)
            Throw New Exception(fullErrMsg)
        End Try


    End Function

#End Region
End Class

End Namespace
