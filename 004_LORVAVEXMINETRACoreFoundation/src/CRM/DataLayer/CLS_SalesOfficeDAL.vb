' Reads and writes sales office records (Description, num_doc, Name) in the table that
' Functions.GetHeaderTableName resolves from the book key "iCRM_SalesOffice". Reads build SQL
' text, run it through SQLDisconectedSchema.ExecuteDatatable on the system connection string, and
' map each returned DataRow through GetEntityObject(Row). Writes hand a list of column/value/type
' triples to Functions.InsertinBook or UpdateinBook under the same book key. Every public method
' catches any exception, writes it to the console and throws a new Exception whose message is
' prefixed with the class and method name.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer


Namespace CRM.DataLayer

    Public Class CLS_SalesOfficeDAL

        ''' <summary>
        ''' Book key passed to Functions both to look up the physical table name and to insert or
        ''' update rows, so every query and write in this class targets the same table.
        ''' </summary>
        Public Const BookName As String = "iCRM_SalesOffice"

#Region "GetObject"

        ''' <summary>
        ''' Loads one sales office by num_doc and returns Nothing when no row matches; mapping is
        ''' delegated to the DataRow overload so both paths fill fields the same way.
        ''' </summary>
        Public Shared Function GetEntityObject(ByVal Id As Integer) As EntityObjects.CLS_SalesOfficeInfo

            Dim SalesOffice As EntityObjects.CLS_SalesOfficeInfo = Nothing

            Try

                Dim Book As String = Functions.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(Book) Then

                    Dim strsql As String = String.Format("select * from {0} where num_doc = {1}", Book, Id)
                    Dim tmp_table As DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(strsql, [GLOBAL].CONFIG.SystemConnectionString)

                    ' Only the first row is mapped; any further rows with the same num_doc are
                    ' ignored.
                    If tmp_table IsNot Nothing AndAlso tmp_table.Rows.Count() > 0 Then
                        SalesOffice = GetEntityObject(tmp_table.Rows(0))
                    End If
                Else
                    ' This throw is caught by the Catch below, so the caller sees it with the
                    ' method prefix added.
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If

            Catch ex As Exception
                ' Errors raised inside the DataRow overload pass through two catches and carry the
                ' prefix twice, e.g. "CLS_SalesOfficeDAL.GetEntityObject:
                ' CLS_SalesOfficeDAL.GetEntityObject: No recibí el parámetro correctamente.".
                Dim Message As String = String.Format("CLS_SalesOfficeDAL.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

            Return SalesOffice

        End Function

        ''' <summary>
        ''' Maps one row into a new entity; the row must contain the Description, num_doc and Name
        ''' columns or the item lookup throws, and a Nothing row is rejected.
        ''' </summary>
        Public Shared Function GetEntityObject(ByVal Row As DataRow) As EntityObjects.CLS_SalesOfficeInfo

            Try

                If Row IsNot Nothing Then

                    Dim SalesOffice As New EntityObjects.CLS_SalesOfficeInfo

                    With SalesOffice
                        ' Description and Name are read through ToString, so a DBNull cell becomes
                        ' an empty string, and surrounding spaces are trimmed.
                        .Description = Row.Item("Description").ToString().Trim()
                        ' A DBNull num_doc leaves Id at whatever value a new entity holds.
                        If Not IsDBNull(Row.Item("num_doc")) Then .Id = CLng(Row.Item("num_doc"))
                        .Name = Row.Item("Name").ToString().Trim()
                    End With

                    Return SalesOffice

                Else
                    Throw New Exception("No recibí el parámetro correctamente.")
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_SalesOfficeDAL.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

#End Region

#Region "Save Methods"

        ''' <summary>
        ''' Sends all three columns, num_doc included, and returns whatever Integer InsertinBook
        ''' reports.
        ''' </summary>
        Public Shared Function Insert(ByVal nSalesOffice As EntityObjects.CLS_SalesOfficeInfo) As Integer

            Try

                If nSalesOffice IsNot Nothing Then

                    Dim Fields As New List(Of Common.DataLayer.CLS_FieldValues)

                    With nSalesOffice
                        Fields.Add(New Common.DataLayer.CLS_FieldValues("Description", .Description, FieldType.Texto))
                        Fields.Add(New Common.DataLayer.CLS_FieldValues("num_doc", CStr(.Id), FieldType.Numero))
                        Fields.Add(New Common.DataLayer.CLS_FieldValues("Name", .Name, FieldType.Texto))
                    End With

                    Return Functions.InsertinBook(BookName, Fields, Nothing)

                Else
                    Throw New Exception("No recibí los parámetros para realizar esta operación.")
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_SalesOfficeDAL.Insert: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

        ''' <summary>
        ''' Sends the same three columns as Insert and passes Id again as the last argument to
        ''' UpdateinBook.
        ''' </summary>
        Public Shared Function Update(ByVal nSalesOffice As EntityObjects.CLS_SalesOfficeInfo) As Integer

            Try

                If nSalesOffice IsNot Nothing Then

                    Dim Fields As New List(Of Common.DataLayer.CLS_FieldValues)

                    With nSalesOffice
                        Fields.Add(New Common.DataLayer.CLS_FieldValues("Description", .Description, FieldType.Texto))
                        Fields.Add(New Common.DataLayer.CLS_FieldValues("num_doc", CStr(.Id), FieldType.Numero))
                        Fields.Add(New Common.DataLayer.CLS_FieldValues("Name", .Name, FieldType.Texto))
                    End With

                    Return Functions.UpdateinBook(BookName, Fields, Nothing, nSalesOffice.Id)

                Else
                    Throw New Exception("No recibí los parámetros para realizar esta operación.")
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_SalesOfficeDAL.Update: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

#End Region

#Region "Search Methods"

        ''' <summary>
        ''' Query by example: every field of the criteria object that differs from a freshly
        ''' constructed entity becomes an equality condition joined with "and", then rows with
        ''' num_doc not above zero are excluded and results are sorted by Description.
        ''' </summary>
        Public Shared Function FindBy(ByVal SalesOffice As EntityObjects.CLS_SalesOfficeInfo) As List(Of EntityObjects.CLS_SalesOfficeInfo)

            Dim SalesOfficeList As List(Of EntityObjects.CLS_SalesOfficeInfo) = Nothing

            Try

                If SalesOffice IsNot Nothing Then
                    Dim Book As String = Functions.GetHeaderTableName(BookName)

                    ' When the table name cannot be resolved, no query runs and the method returns
                    ' Nothing without throwing, unlike GetEntityObject and GetSimpleHelpTable.
                    If Not String.IsNullOrEmpty(Book) Then
                        Dim rSalesOffice As New EntityObjects.CLS_SalesOfficeInfo
                        Dim Where As New Text.StringBuilder

                        With SalesOffice
                            ' Comparison ignores case and surrounding spaces, so a criteria
                            ' Description that only differs from the default in letter case is not
                            ' used as a filter; text values go through Funciones.sqlEscape before
                            ' being quoted.
                            If .Description.Trim().ToUpper() <> rSalesOffice.Description.Trim().ToUpper() Then
                                If Not String.IsNullOrEmpty(Where.ToString().Trim()) Then Where.Append(" and ")
                                Where.Append(String.Format("{0} = '{1}'", "Description", Funciones.sqlEscape(.Description)))
                            End If
                            If .Id <> rSalesOffice.Id Then
                                If Not String.IsNullOrEmpty(Where.ToString().Trim()) Then Where.Append(" and ")
                                Where.Append(String.Format("{0} = {1}", "num_doc", .Id))
                            End If
                            If .Name.Trim().ToUpper() <> rSalesOffice.Name.Trim().ToUpper() Then
                                If Not String.IsNullOrEmpty(Where.ToString().Trim()) Then Where.Append(" and ")
                                Where.Append(String.Format("{0} = '{1}'", "Name", Funciones.sqlEscape(.Name)))
                            End If
                        End With

                        ' This condition is always added, so the clause is never empty; with only
                        ' Name set to North the final clause is "Name = 'North' and num_doc > 0".
                        If Not String.IsNullOrEmpty(Where.ToString()) Then Where.Append(" and ")
                        Where.Append("num_doc > 0")

                        Dim SmpSQL As String = String.Format("select * from {0} where {1} order by {2};", Book, Where.ToString(), "Description")
                        Dim SchemaTable As DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(SmpSQL, [GLOBAL].CONFIG.SystemConnectionString)

                        ' No matching rows yields Nothing rather than an empty list, so callers
                        ' must check for Nothing before iterating.
                        If SchemaTable IsNot Nothing AndAlso SchemaTable.Rows.Count() > 0 Then
                            SalesOfficeList = New List(Of EntityObjects.CLS_SalesOfficeInfo)
                            For Each iRow As DataRow In SchemaTable.Rows()
                                SalesOfficeList.Add(GetEntityObject(iRow))
                            Next
                        End If

                    End If
                Else
                    Throw New Exception("No recibí una referencia del objeto Sales Office")
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_SalesOfficeDAL.FindBy: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

            Return SalesOfficeList

        End Function

#End Region

#Region "Helper Tables"

        ''' <summary>
        ''' Returns just num_doc and Description for every row with num_doc above zero, sorted by
        ''' Description, as a raw DataTable.
        ''' </summary>
        Public Shared Function GetSimpleHelpTable() As DataTable

            Try

                Dim Book As String = Functions.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(Book) Then

                    Dim SmpSQL As New Text.StringBuilder
                    SmpSQL.Append(String.Format("select {0}, {1} ", "num_doc", "Description"))
                    SmpSQL.Append(String.Format("from {0} ", Book))
                    SmpSQL.Append(String.Format("where num_doc > 0 order by {0}", "Description"))

                    Return Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(SmpSQL.ToString(), [GLOBAL].CONFIG.SystemConnectionString)

                Else
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_SalesOfficeDAL.GetSimpleHelpTable: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

#End Region

    End Class

End Namespace
