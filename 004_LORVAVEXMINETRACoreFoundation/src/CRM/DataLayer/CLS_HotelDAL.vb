' Maps hotel records between rows of the "CRM_Hotels" book and CLS_HotelInfo objects, and also
' supplies an id/name table of the hotels. Insert and Update build a CLS_FieldValues list of all
' seven columns for the eBOOK book functions. FindBy composes a filtered SELECT from the
' properties that differ from a new CLS_HotelInfo's defaults and maps each row back through
' GetEntityObject, while GetSimpleHelpTable returns a raw two-column DataTable. Every query reads
' the header table named by GetHeaderTableName(BookName) over the system connection string. Each
' method writes any exception's message, prefixed with "HotelDAL." and the method name, to the
' console and rethrows it as a new Exception.
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA

Namespace CRM.DataLayer

    ''' <summary>
    ''' Stateless; the constants are the book name and its column names, shared by the writers, the
    ''' query builder and the row mapper, while "num_doc" is not among them and appears literally.
    ''' </summary>
    Public Class CLS_HotelDAL
        Public Const BookName As String = "CRM_Hotels"
        Public Const CodeField As String = "Code"
        Public Const NameField As String = "Name"
        Public Const DescriptionField As String = "Description"
        Public Const ServerField As String = "Server"
        Public Const PortField As String = "Port"
        Public Const StatsTypeField As String = "TypTab"
        Public Const EmailHotelAdminField As String = "EmailHotelAdmin"

        ''' <summary>
        ''' Returns Nothing for a Nothing row. Text columns go through ToString and Trim, so DBNull
        ''' becomes an empty string, and num_doc and Port are assigned only when not DBNull.
        ''' StatType is assigned only when the trimmed text is non-empty, so a DBNull or blank
        ''' TypTab leaves the constructed default; otherwise the untrimmed column value is assigned.
        ''' </summary>
        Public Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_HotelInfo
            Try

                Dim lResult As CLS_HotelInfo = Nothing

                If Row IsNot Nothing Then
                    lResult = New CLS_HotelInfo

                    With lResult

                        .Code = Row.Item(CodeField).ToString.Trim()
                        .Description = Row.Item(DescriptionField).ToString.Trim()
                        If Not IsDBNull(Row.Item("num_doc")) Then .Id = Row.Item("num_doc")
                        .Name = Row.Item(NameField).ToString.Trim()
                        If Not IsDBNull(Row.Item(PortField)) Then .Port = Row.Item(PortField)
                        If Not String.IsNullOrEmpty(Row.Item(StatsTypeField).ToString.Trim) Then .StatType = Row.Item(StatsTypeField)
                        .Server = Row.Item(ServerField).ToString.Trim
                        .EmailHotelAdministrator = Row.Item(EmailHotelAdminField).ToString.Trim
                    End With

                    Return lResult
                End If

            Catch ex As Exception
                Dim lMsg As String

                lMsg = String.Format("HotelDAL.GetEntityObject: {0}", ex.Message)

                Console.WriteLine(lMsg)

                Throw New Exception(lMsg)
            End Try
        End Function

        ''' <summary>
        ''' Sends all seven columns but no num_doc, leaving the record number to InsertinBook, and
        ''' returns its Integer result unchanged; Code is typed Clave, Port Numero and the rest
        ''' Texto.
        ''' </summary>
        Public Shared Function Insert(ByVal HotelConfig As CLS_HotelInfo) As Integer
            Try

                If HotelConfig IsNot Nothing Then
                    Dim lFields As New List(Of CLS_FieldValues)

                    With HotelConfig

                        lFields.Add(New CLS_FieldValues(CodeField, .Code, FieldType.Clave))
                        lFields.Add(New CLS_FieldValues(NameField, .Name, FieldType.Texto))
                        lFields.Add(New CLS_FieldValues(DescriptionField, .Description, FieldType.Texto))
                        lFields.Add(New CLS_FieldValues(ServerField, .Server, FieldType.Texto))
                        lFields.Add(New CLS_FieldValues(PortField, .Port, FieldType.Numero))
                        lFields.Add(New CLS_FieldValues(StatsTypeField, .StatType, FieldType.Texto))
                        lFields.Add(New CLS_FieldValues(EmailHotelAdminField, .EmailHotelAdministrator, FieldType.Texto))

                    End With

                    Return eBOOK.DataLayer.Functions.InsertinBook(BookName, lFields)
                Else
                    Throw New Exception("No recibí una instacia del objeto HotelInfo")
                End If

            Catch ex As Exception
                Dim lMsg As String

                lMsg = String.Format("HotelDAL.Insert: {0}", ex.Message)

                Console.WriteLine(lMsg)

                Throw New Exception(lMsg)
            End Try
        End Function

        Public Shared Function Update(ByVal HotelConfig As CLS_HotelInfo) As Integer
            Try

                ' A Nothing object and an Id of 0 both fall to the Else branch with the same
                ' message, so only hotels that already carry a num_doc can be updated.
                If HotelConfig IsNot Nothing AndAlso HotelConfig.Id <> 0 Then
                    Dim lFields As New List(Of CLS_FieldValues)

                    With HotelConfig
                        lFields.Add(New CLS_FieldValues("num_doc", .Id, FieldType.Numero))
                        lFields.Add(New CLS_FieldValues(CodeField, .Code, FieldType.Clave))
                        lFields.Add(New CLS_FieldValues(NameField, .Name, FieldType.Texto))
                        lFields.Add(New CLS_FieldValues(DescriptionField, .Description, FieldType.Texto))
                        lFields.Add(New CLS_FieldValues(ServerField, .Server, FieldType.Texto))
                        lFields.Add(New CLS_FieldValues(PortField, .Port, FieldType.Numero))
                        lFields.Add(New CLS_FieldValues(StatsTypeField, .StatType, FieldType.Texto))
                        lFields.Add(New CLS_FieldValues(EmailHotelAdminField, .EmailHotelAdministrator, FieldType.Texto))
                    End With

                    ' The Id travels twice, as the num_doc field in the list and as the last
                    ' argument, with the optional argument between them omitted.
                    Return eBOOK.DataLayer.Functions.UpdateinBook(BookName, lFields, , HotelConfig.Id)
                Else
                    Throw New Exception("No recibí una instacia del objeto HotelInfo")
                End If

            Catch ex As Exception
                Dim lMsg As String

                lMsg = String.Format("HotelDAL.Update: {0}", ex.Message)

                Console.WriteLine(lMsg)

                Throw New Exception(lMsg)
            End Try
        End Function

        ''' <summary>
        ''' Query by example against a new CLS_HotelInfo's defaults: each differing property adds an
        ''' equality condition joined by " and ", then "num_doc &gt; 0" is appended, and rows return
        ''' ordered by name. With Name = "Plaza" (assuming the default Name differs) and all else at
        ''' defaults, the clause is "Name = 'Plaza' and num_doc &gt; 0"; an all-default object
        ''' matches every row with a positive num_doc. Text values and Port are written quoted after
        ''' Funciones.sqlEscape, while Id is formatted in unquoted.
        ''' </summary>
        Public Shared Function FindBy(HotelConfig As CLS_HotelInfo) As List(Of CLS_HotelInfo)
            Try

                If HotelConfig IsNot Nothing Then
                    Dim lDefaultValues As New CLS_HotelInfo
                    Dim lWhere As New Text.StringBuilder
                    Dim lSQL As String
                    Dim lDr As DataTable

                    With HotelConfig
                        If .Code <> lDefaultValues.Code Then
                            If Not String.IsNullOrEmpty(lWhere.ToString.Trim) Then lWhere.Append(" and ")
                            lWhere.Append(String.Format("{0} = '{1}'", CodeField, Funciones.sqlEscape(.Code)))
                        End If

                        If .Description <> lDefaultValues.Description Then
                            If Not String.IsNullOrEmpty(lWhere.ToString.Trim) Then lWhere.Append(" and ")
                            lWhere.Append(String.Format("{0} = '{1}'", DescriptionField, Funciones.sqlEscape(.Description)))
                        End If

                        If .Id <> lDefaultValues.Id Then
                            If Not String.IsNullOrEmpty(lWhere.ToString.Trim) Then lWhere.Append(" and ")
                            lWhere.Append(String.Format("num_doc = {0}", .Id))
                        End If

                        If .Name <> lDefaultValues.Name Then
                            If Not String.IsNullOrEmpty(lWhere.ToString.Trim) Then lWhere.Append(" and ")
                            lWhere.Append(String.Format("{0} = '{1}'", NameField, Funciones.sqlEscape(.Name)))
                        End If

                        If .Port <> lDefaultValues.Port Then
                            If Not String.IsNullOrEmpty(lWhere.ToString.Trim) Then lWhere.Append(" and ")
                            lWhere.Append(String.Format("{0} = '{1}'", PortField, Funciones.sqlEscape(.Port)))
                        End If

                        If .StatType <> lDefaultValues.StatType Then
                            If Not String.IsNullOrEmpty(lWhere.ToString.Trim) Then lWhere.Append(" and ")
                            lWhere.Append(String.Format("{0} = '{1}'", StatsTypeField, Funciones.sqlEscape(.StatType)))
                        End If

                        ' Server and EmailHotelAdministrator are compared trimmed and upper-cased,
                        ' so a value differing from the default only by case or surrounding spaces
                        ' adds no condition; when a condition is added it uses the untrimmed
                        ' value. Trim needs these properties non-Nothing on both objects,
                        ' otherwise the NullReferenceException is wrapped like any other error.
                        If .Server.Trim.ToUpper <> lDefaultValues.Server.Trim.ToUpper Then
                            If Not String.IsNullOrEmpty(lWhere.ToString.Trim) Then lWhere.Append(" and ")
                            lWhere.Append(String.Format("{0} = '{1}'", ServerField, Funciones.sqlEscape(.Server)))
                        End If

                        If .EmailHotelAdministrator.Trim.ToUpper <> lDefaultValues.EmailHotelAdministrator.Trim.ToUpper Then
                            If Not String.IsNullOrEmpty(lWhere.ToString.Trim) Then lWhere.Append(" and ")
                            lWhere.Append(String.Format("{0} = '{1}'", EmailHotelAdminField, Funciones.sqlEscape(.EmailHotelAdministrator)))
                        End If
                    End With

                    If Not String.IsNullOrEmpty(lWhere.ToString) Then lWhere.Append(" and ")
                    lWhere.Append("num_doc > 0")

                    lSQL = String.Format("select * from {0} where {1} order by name;", eBOOK.DataLayer.Functions.GetHeaderTableName(BookName), lWhere.ToString)

                    lDr = SQLDisconectedSchema.ExecuteDatatable(lSQL, [GLOBAL].CONFIG.SystemConnectionString)

                    ' When the query yields no rows the function reaches its end without a Return
                    ' and the caller receives Nothing, not an empty list.
                    If lDr IsNot Nothing AndAlso lDr.Rows.Count > 0 Then
                        Dim lResult As New List(Of CLS_HotelInfo)

                        For Each aRow In lDr.Rows
                            lResult.Add(GetEntityObject(aRow))
                        Next

                        Return lResult
                    End If
                Else
                    Throw New Exception("No recibí una referencia del objeto HotelInfo")
                End If

            Catch ex As Exception
                Dim lMsg As String

                lMsg = String.Format("HotelDAL.FindBy: {0}", ex.Message)

                Console.WriteLine(lMsg)

                Throw New Exception(lMsg)
            End Try
        End Function

        ''' <summary>
        ''' Returns num_doc aliased as id and Name as Name for every row with a positive num_doc, in
        ''' no explicit order. If GetHeaderTableName gives Nothing or an empty string, the raised
        ''' exception is rewrapped by the Catch, so its message arrives as
        ''' "HotelDAL.GetSimpleHelpTable: No pude encontrar ...".
        ''' </summary>
        Public Shared Function GetSimpleHelpTable() As DataTable
            Try
                Dim lBkTable As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(lBkTable) Then
                    Dim lSQL As String = String.Format("select num_doc as id, {0} as Name from {1} where num_doc > 0;", NameField, lBkTable)

                    Return SQLDisconectedSchema.ExecuteDatatable(lSQL, [GLOBAL].CONFIG.SystemConnectionString)
                Else
                    Throw New Exception(String.Format("No pude encontrar la tabla de encabezado del book {0}", BookName))
                End If

            Catch ex As Exception
                Dim lMsg As String

                lMsg = String.Format("HotelDAL.GetSimpleHelpTable: {0}", ex.Message)

                Console.WriteLine(lMsg)

                Throw New Exception(lMsg)
            End Try
        End Function
    End Class
End Namespace
