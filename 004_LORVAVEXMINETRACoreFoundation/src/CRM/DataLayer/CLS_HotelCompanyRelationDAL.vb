' Maps hotel-company relation records between rows of the "CRM_RelHotel" book and
' CLS_HotelCompanyRelationInfo objects. Insert and Update turn an object into a list of
' CLS_FieldValues and pass it to the eBOOK book functions. FindBy builds a SELECT from whichever
' properties differ from a new instance's defaults, runs it on the system connection string and
' converts each row through GetEntityObject. Every method catches any exception, writes a message
' prefixed with class and method name to the console, and rethrows a new Exception carrying only
' that message. Nested failures therefore read like "HotelCompanyRelationDAL.FindBy:
' HotelCompanyRelationDAL.GetEntityObject: ...".
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA

Namespace CRM.DataLayer

    ''' <summary>
    ''' Stateless; the constants name the book and its columns for the writers, the query text and
    ''' the row mapping alike, while "num_doc" is written literally in each method.
    ''' </summary>
    Public Class CLS_HotelCompanyRelationDAL
        Public Const BookName As String = "CRM_RelHotel"
        Public Const CompanyIdField As String = "IdEmpresa"
        Public Const HotelIdField As String = "IdHotel"
        Public Const CompanyCodeField As String = "ClaveHotel"

        ''' <summary>
        ''' Returns Nothing for a Nothing row. CompanyCode goes through ToString, so a DBNull
        ''' becomes an empty string, while the three numeric columns are assigned only when not
        ''' DBNull and otherwise keep the values the new object was constructed with. A column
        ''' missing from the row makes Row.Item throw, and that error is rethrown with this method's
        ''' prefix.
        ''' </summary>
        Public Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_HotelCompanyRelationInfo
            Try

                Dim lResult As CLS_HotelCompanyRelationInfo = Nothing

                If Row IsNot Nothing Then
                    lResult = New CLS_HotelCompanyRelationInfo

                    With lResult

                        .CompanyCode = Row.Item(CompanyCodeField).ToString.Trim()
                        If Not IsDBNull(Row.Item(CompanyIdField)) Then .CompanyId = Row.Item(CompanyIdField)
                        If Not IsDBNull(Row.Item(HotelIdField)) Then .HotelId = Row.Item(HotelIdField)
                        If Not IsDBNull(Row.Item("num_doc")) Then .Id = Row.Item("num_doc")
                    End With

                    Return lResult
                End If

            Catch ex As Exception
                Dim lMsg As String

                lMsg = String.Format("HotelCompanyRelationDAL.GetEntityObject: {0}", ex.Message)

                Console.WriteLine(lMsg)

                Throw New Exception(lMsg)
            End Try
        End Function

        ''' <summary>
        ''' Writes code, company id and hotel id but no num_doc, so the record number is left to
        ''' InsertinBook, whose Integer result is returned unchanged; a Nothing argument ends up
        ''' rethrown with the "HotelCompanyRelationDAL.Insert:" prefix.
        ''' </summary>
        Public Shared Function Insert(ByVal Relation As CLS_HotelCompanyRelationInfo) As Integer
            Try

                If Relation IsNot Nothing Then
                    Dim lFields As New List(Of CLS_FieldValues)

                    With Relation

                        lFields.Add(New CLS_FieldValues(CompanyCodeField, .CompanyCode, FieldType.Clave))
                        lFields.Add(New CLS_FieldValues(CompanyIdField, .CompanyId, FieldType.Numero))
                        lFields.Add(New CLS_FieldValues(HotelIdField, .HotelId, FieldType.Numero))

                    End With

                    Return eBOOK.DataLayer.Functions.InsertinBook(BookName, lFields)
                Else
                    Throw New Exception("No recibí una instacia del objeto HotelCompanyRelationInfo")
                End If

            Catch ex As Exception
                Dim lMsg As String

                lMsg = String.Format("HotelCompanyRelationDAL.Insert: {0}", ex.Message)

                Console.WriteLine(lMsg)

                Throw New Exception(lMsg)
            End Try
        End Function

        Public Shared Function Update(ByVal Relation As CLS_HotelCompanyRelationInfo) As Integer
            Try

                ' A Nothing argument and an Id of 0 both take the Else branch with the same
                ' message, so only a relation that already carries a num_doc can be updated.
                If Relation IsNot Nothing AndAlso Relation.Id <> 0 Then
                    Dim lFields As New List(Of CLS_FieldValues)

                    With Relation
                        lFields.Add(New CLS_FieldValues("num_doc", .Id, FieldType.Numero))
                        lFields.Add(New CLS_FieldValues(CompanyCodeField, .CompanyCode, FieldType.Clave))
                        lFields.Add(New CLS_FieldValues(CompanyIdField, .CompanyId, FieldType.Numero))
                        lFields.Add(New CLS_FieldValues(HotelIdField, .HotelId, FieldType.Numero))

                    End With

                    ' The Id is sent twice, as the num_doc field and as the last argument, with
                    ' the optional argument before it omitted; UpdateinBook's result is returned
                    ' unchanged.
                    Return eBOOK.DataLayer.Functions.UpdateinBook(BookName, lFields, , Relation.Id)
                Else
                    Throw New Exception("No recibí una instacia del objeto HotelCompanyRelationInfo")
                End If

            Catch ex As Exception
                Dim lMsg As String

                lMsg = String.Format("HotelCompanyRelationDAL.Update: {0}", ex.Message)

                Console.WriteLine(lMsg)

                Throw New Exception(lMsg)
            End Try
        End Function

        ''' <summary>
        ''' Query by example: each property differing from a freshly constructed
        ''' CLS_HotelCompanyRelationInfo adds an equality condition joined with " and ", and
        ''' "num_doc &gt; 0" always closes the clause, so the WHERE is never empty. With CompanyId =
        ''' 5 and HotelId = 3 (both differing from the defaults) and the rest at defaults, it
        ''' becomes "IdEmpresa = 5 and IdHotel = 3 and num_doc &gt; 0". Only CompanyCode is quoted
        ''' and passed through Funciones.sqlEscape; the numbers are formatted in directly.
        ''' </summary>
        Public Shared Function FindBy(Relation As CLS_HotelCompanyRelationInfo) As List(Of CLS_HotelCompanyRelationInfo)
            Try

                If Relation IsNot Nothing Then
                    Dim lDefaultValues As New CLS_HotelCompanyRelationInfo
                    Dim lWhere As New Text.StringBuilder
                    Dim lSQL As String
                    Dim lDr As DataTable

                    With Relation
                        If .CompanyCode <> lDefaultValues.CompanyCode Then
                            If Not String.IsNullOrEmpty(lWhere.ToString.Trim) Then lWhere.Append(" and ")
                            lWhere.Append(String.Format("{0} = '{1}'", CompanyCodeField, Funciones.sqlEscape(.CompanyCode)))
                        End If

                        If .CompanyId <> lDefaultValues.CompanyId Then
                            If Not String.IsNullOrEmpty(lWhere.ToString.Trim) Then lWhere.Append(" and ")
                            lWhere.Append(String.Format("{0} = {1}", CompanyIdField, .CompanyId))
                        End If

                        If .HotelId <> lDefaultValues.HotelId Then
                            If Not String.IsNullOrEmpty(lWhere.ToString.Trim) Then lWhere.Append(" and ")
                            lWhere.Append(String.Format("{0} = {1}", HotelIdField, .HotelId))
                        End If

                        If .Id <> lDefaultValues.Id Then
                            If Not String.IsNullOrEmpty(lWhere.ToString.Trim) Then lWhere.Append(" and ")
                            lWhere.Append(String.Format("num_doc = {0}", .Id))
                        End If

                    End With

                    If Not String.IsNullOrEmpty(lWhere.ToString) Then lWhere.Append(" and ")
                    lWhere.Append("num_doc > 0")

                    lSQL = String.Format("select * from {0} where {1} order by num_doc;", eBOOK.DataLayer.Functions.GetHeaderTableName(BookName), lWhere.ToString)

                    lDr = SQLDisconectedSchema.ExecuteDatatable(lSQL, [GLOBAL].CONFIG.SystemConnectionString)

                    ' With no rows or a Nothing table the function ends without a Return, so the
                    ' caller gets Nothing rather than an empty list; found rows come ordered by
                    ' num_doc.
                    If lDr IsNot Nothing AndAlso lDr.Rows.Count > 0 Then
                        Dim lResult As New List(Of CLS_HotelCompanyRelationInfo)

                        For Each aRow In lDr.Rows
                            lResult.Add(GetEntityObject(aRow))
                        Next

                        Return lResult
                    End If
                Else
                    Throw New Exception("No recibí una referencia del objeto HotelCompanyRelationInfo")
                End If

            Catch ex As Exception
                Dim lMsg As String

                lMsg = String.Format("HotelCompanyRelationDAL.FindBy: {0}", ex.Message)

                Console.WriteLine(lMsg)

                Throw New Exception(lMsg)
            End Try
        End Function
    End Class
End Namespace
