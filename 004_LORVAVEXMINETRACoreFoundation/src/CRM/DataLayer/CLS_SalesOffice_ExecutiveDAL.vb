' Maintains the link rows between executives and sales offices in the table resolved from the book
' key "iCRM_SalesOffice_Executive", each row holding num_doc, ExecutiveId and SalesOfficeId.
' Loading by id, query-by-example search, insert and update follow the same pattern as the sales
' office data layer: SQL text goes to SQLDisconectedSchema.ExecuteDatatable, rows are mapped by
' GetEntityObject(Row), and writes go through Functions.InsertinBook and UpdateinBook. A further
' query joins the user table resolved from "TabPass_Sistema" against these links to list users
' without a sales office link. Each method writes failures to the console and throws a new
' Exception with a prefixed message.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer


Namespace CRM.DataLayer

    Public Class CLS_SalesOffice_ExecutiveDAL

        ''' <summary>
        ''' Book key used for both table lookup and writes; GetUnAssignedExecutivesSimpleHelpTable
        ''' also resolves this key to join against.
        ''' </summary>
        Public Const BookName As String = "iCRM_SalesOffice_Executive"

#Region "GetObject"

        ''' <summary>
        ''' Loads one link row by num_doc, mapping only the first match, and returns Nothing when
        ''' none exists.
        ''' </summary>
        Public Shared Function GetEntityObject(ByVal Id As Integer) As EntityObjects.CLS_SalesOffice_ExecutiveInfo

            Dim SalesOfficeExecutive As EntityObjects.CLS_SalesOffice_ExecutiveInfo = Nothing

            Try

                Dim Book As String = Functions.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(Book) Then

                    Dim strsql As String = String.Format("select * from {0} where num_doc = {1}", Book, Id)
                    Dim tmp_table As DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(strsql, [GLOBAL].CONFIG.SystemConnectionString)

                    If tmp_table IsNot Nothing AndAlso tmp_table.Rows.Count() > 0 Then
                        SalesOfficeExecutive = GetEntityObject(tmp_table.Rows(0))
                    End If
                Else
                    ' Caught by the Catch below, which adds the method prefix before rethrowing.
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_SalesOffice_ExecutiveDAL.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

            Return SalesOfficeExecutive

        End Function

        ''' <summary>
        ''' All three columns must exist in the row; each is converted with CInt only when not
        ''' DBNull, otherwise the property keeps the value a new entity holds.
        ''' </summary>
        Public Shared Function GetEntityObject(ByVal Row As DataRow) As EntityObjects.CLS_SalesOffice_ExecutiveInfo

            Try

                If Row IsNot Nothing Then

                    Dim SalesOfficeExecutive As New EntityObjects.CLS_SalesOffice_ExecutiveInfo

                    With SalesOfficeExecutive
                        If Not IsDBNull(Row.Item("num_doc")) Then .Id = CInt(Row.Item("num_doc"))
                        If Not IsDBNull(Row.Item("ExecutiveId")) Then .ExecutiveId = CInt(Row.Item("ExecutiveId"))
                        If Not IsDBNull(Row.Item("SalesOfficeId")) Then .SalesOfficeId = CInt(Row.Item("SalesOfficeId"))
                    End With

                    Return SalesOfficeExecutive

                Else
                    Throw New Exception("No recibí el parámetro correctamente.")
                End If

            Catch ex As Exception
                ' The message is prefixed with "CLS_SalesOfficeDAL.GetEntityObject", not with this
                ' class's name, so search logs by that text when tracing failures here.
                Dim Message As String = String.Format("CLS_SalesOfficeDAL.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

#End Region

#Region "Save Methods"

        ''' <summary>
        ''' Sends only ExecutiveId and SalesOfficeId; num_doc is not among the fields passed to
        ''' InsertinBook.
        ''' </summary>
        Public Shared Function Insert(ByVal nSalesOfficeExecutive As EntityObjects.CLS_SalesOffice_ExecutiveInfo) As Integer

            Try

                If nSalesOfficeExecutive IsNot Nothing Then

                    Dim Fields As New List(Of Common.DataLayer.CLS_FieldValues)

                    With nSalesOfficeExecutive
                        Fields.Add(New Common.DataLayer.CLS_FieldValues("ExecutiveId", CStr(.ExecutiveId), FieldType.Numero))
                        Fields.Add(New Common.DataLayer.CLS_FieldValues("SalesOfficeId", CStr(.SalesOfficeId), FieldType.Numero))
                    End With

                    Return Functions.InsertinBook(BookName, Fields, Nothing)

                Else
                    Throw New Exception("No recibí los parámetros para realizar esta operación.")
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_SalesOffice_ExecutiveDAL.Insert: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

        ''' <summary>
        ''' Sends ExecutiveId, SalesOfficeId and num_doc, and passes Id again as the final argument
        ''' to UpdateinBook.
        ''' </summary>
        Public Shared Function Update(ByVal nSalesOfficeExecutive As EntityObjects.CLS_SalesOffice_ExecutiveInfo) As Integer

            Try

                If nSalesOfficeExecutive IsNot Nothing Then

                    Dim Fields As New List(Of Common.DataLayer.CLS_FieldValues)

                    With nSalesOfficeExecutive
                        Fields.Add(New Common.DataLayer.CLS_FieldValues("ExecutiveId", CStr(.ExecutiveId), FieldType.Numero))
                        Fields.Add(New Common.DataLayer.CLS_FieldValues("SalesOfficeId", CStr(.SalesOfficeId), FieldType.Numero))
                        Fields.Add(New Common.DataLayer.CLS_FieldValues("num_doc", CStr(.Id), FieldType.Numero))
                    End With

                    Return Functions.UpdateinBook(BookName, Fields, Nothing, nSalesOfficeExecutive.Id)

                Else
                    Throw New Exception("No recibí los parámetros para realizar esta operación.")
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_SalesOffice_ExecutiveDAL.Update: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

#End Region

#Region "Search Methods"

        ''' <summary>
        ''' Each of ExecutiveId, Id and SalesOfficeId that differs from a freshly constructed entity
        ''' becomes an "and"-joined equality; with ExecutiveId 7 and the rest left as a new entity
        ''' has them, the clause becomes "ExecutiveId = 7 and num_doc &gt; 0", sorted by
        ''' ExecutiveId.
        ''' </summary>
        Public Shared Function FindBy(ByVal SalesOfficeExecutive As EntityObjects.CLS_SalesOffice_ExecutiveInfo) As List(Of EntityObjects.CLS_SalesOffice_ExecutiveInfo)

            Dim SalesOfficeExecutiveList As List(Of EntityObjects.CLS_SalesOffice_ExecutiveInfo) = Nothing

            Try

                If SalesOfficeExecutive IsNot Nothing Then
                    Dim Book As String = Functions.GetHeaderTableName(BookName)

                    ' An unresolved table name skips the query and returns Nothing silently.
                    If Not String.IsNullOrEmpty(Book) Then
                        Dim rSalesOfficeExecutive As New EntityObjects.CLS_SalesOffice_ExecutiveInfo
                        Dim Where As New Text.StringBuilder

                        With SalesOfficeExecutive
                            If .ExecutiveId <> rSalesOfficeExecutive.ExecutiveId Then
                                If Not String.IsNullOrEmpty(Where.ToString().Trim()) Then Where.Append(" and ")
                                Where.Append(String.Format("{0} = {1}", "ExecutiveId", .ExecutiveId))
                            End If
                            If .Id <> rSalesOfficeExecutive.Id Then
                                If Not String.IsNullOrEmpty(Where.ToString().Trim()) Then Where.Append(" and ")
                                Where.Append(String.Format("{0} = {1}", "num_doc", .Id))
                            End If
                            If .SalesOfficeId <> rSalesOfficeExecutive.SalesOfficeId Then
                                If Not String.IsNullOrEmpty(Where.ToString().Trim()) Then Where.Append(" and ")
                                Where.Append(String.Format("{0} = {1}", "SalesOfficeId", .SalesOfficeId))
                            End If
                        End With

                        ' Always appended, so the WHERE clause is valid even when no criteria
                        ' field was set.
                        If Not String.IsNullOrEmpty(Where.ToString()) Then Where.Append(" and ")
                        Where.Append("num_doc > 0")

                        Dim SmpSQL As String = String.Format("select * from {0} where {1} order by {2};", Book, Where.ToString(), "ExecutiveId")
                        Dim SchemaTable As DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(SmpSQL, [GLOBAL].CONFIG.SystemConnectionString)

                        ' Returns Nothing, not an empty list, when the query finds no rows.
                        If SchemaTable IsNot Nothing AndAlso SchemaTable.Rows.Count() > 0 Then
                            SalesOfficeExecutiveList = New List(Of EntityObjects.CLS_SalesOffice_ExecutiveInfo)
                            For Each iRow As DataRow In SchemaTable.Rows()
                                SalesOfficeExecutiveList.Add(GetEntityObject(iRow))
                            Next
                        End If

                    End If
                Else
                    Throw New Exception("No recibí una referencia del objeto Sales Office Executive")
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_SalesOffice_ExecutiveDAL.FindBy: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

            Return SalesOfficeExecutiveList

        End Function

        ''' <summary>
        ''' Left outer join from the user table to the link table on tabpass_id = ExecutiveId; the
        ''' filter on a null SalesOfficeId keeps users with no link row, and also users whose link
        ''' row has a null SalesOfficeId. Rows are sorted by nombrepw.
        ''' </summary>
        Public Shared Function GetUnAssignedExecutivesSimpleHelpTable() As DataTable

            Dim ret As DataTable = Nothing

            Try

                Dim ExecutiveBook As String = Functions.GetHeaderTableName("TabPass_Sistema")
                Dim Book As String = Functions.GetHeaderTableName(BookName)

                ' If either table name is missing, the method returns Nothing without querying or
                ' throwing.
                If Not String.IsNullOrEmpty(ExecutiveBook) AndAlso Not String.IsNullOrEmpty(Book) Then

                    Dim str As New Text.StringBuilder
                    str.Append(String.Format("select [user].tabpass_id, [user].inicpw, [user].nombrepw from {0} [user] ", ExecutiveBook))
                    str.Append(String.Format("left outer join {0} Rel on [user].tabpass_id = Rel.{1} ", Book, "ExecutiveId"))
                    str.Append(String.Format("where rel.{0} is null order by [user].nombrepw", "SalesOfficeId"))

                    ret = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(str.ToString, [GLOBAL].CONFIG.SystemConnectionString)

                End If

            Catch ex As Exception

                ' The message prefix here reads "CLS_SalesExecutiveDAL.GetUnAssignedExecutives",
                ' so log searches must use that text for this method.
                Dim Message As String = String.Format("CLS_SalesExecutiveDAL.GetUnAssignedExecutives: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)

            End Try

            Return ret

        End Function

#End Region

    End Class

End Namespace
