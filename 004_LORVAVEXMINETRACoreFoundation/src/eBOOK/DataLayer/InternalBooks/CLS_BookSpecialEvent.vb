' Maps records of the special-event book to BookSpecialEventInfo objects and back. Reads resolve
' the book's header table through GetHeaderTableName, build SQL text, run it with
' SQLDisconectedSchema.ExecuteDatatable on the system connection string, and turn each returned
' DataRow into an entity through the row overload of GetEntityObject. Writes turn an entity into a
' list of CLS_FieldValues column/value pairs and pass it, with BookName, to InsertinBook or
' UpdateinBook. Failures are written to the console and then thrown again, except in Update, which
' returns -1 instead.
Namespace eBOOK.DataLayer.InternalBooks
Public Class CLS_BookSpecialEvent
    ''' <summary>
    ''' BookName identifies the book to GetHeaderTableName and to the insert and update helpers; the
    ''' remaining constants are column names, used both to index DataRows and to build SQL text and
    ''' field lists.
    ''' </summary>
    Public Const BookName As String = "iSpecialEvent_Sist"
    Public Const IdField As String = "num_doc"
    Public Const BookIdField As String = "BookId"
    Public Const ViewIdField As String = "ViewId"
    Public Const EventTypeIdField As String = "EventTypeId"
    Public Const xBookDelegateNameField As String = "xBookDelegateName"
    Public Const InParameters As String = "InParameters"
    Public Const OutParameters As String = "OutParameters"

    ''' <summary>
    ''' Loads a single record by key. If the header table name is missing or blank, or no row
    ''' matches, the result is Nothing rather than an exception; if several rows match, only the
    ''' first is converted.
    ''' </summary>
    Public Shared Function GetEntityObject(Id As Long) As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
        Dim SpEvInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo = Nothing
        Try
            Dim Header As String = GetHeaderTableName(BookName)
            ' The Trim check means a header name made only of spaces also skips the query.
            If Not IsNothing(Header) AndAlso Not String.IsNullOrEmpty(Header.Trim) Then
                ' Id is a Long, so it is formatted straight into the SQL as a number, e.g. Id 42
                ' gives "select * from <header> where num_doc = 42;".
                Dim sQuery As String = String.Format("select * from {0} where {1} = {2};", Header, IdField, Id)
                Dim SpEvDT As System.Data.DataTable = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sQuery, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                If Not IsNothing(SpEvDT) AndAlso SpEvDT.Rows.Count > 0 Then
                    Dim DR As System.Data.DataRow = SpEvDT.Rows(0)
                    SpEvInfo = GetEntityObject(DR)
                End If
            End If

        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_BookSpecialEvent.GetEntityObject: {0}", ex.Message))
            Throw ex
        End Try
        Return SpEvInfo
    End Function

    ''' <summary>
    ''' Every column named by the constants must exist in the row, since indexing a DataRow by an
    ''' unknown column name throws. A DBNull value leaves that property at the default of a new
    ''' BookSpecialEventInfo, and a Nothing row raises an exception.
    ''' </summary>
    Public Shared Function GetEntityObject(Row As System.Data.DataRow) As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
        Try
            Dim SpEvInfo As New CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
            If Not IsNothing(Row) Then
                With SpEvInfo
                    If Not IsDBNull(Row(IdField)) Then
                        .Id = CType(Row(IdField), Long)
                    End If
                    If Not IsDBNull(Row(BookIdField)) Then
                        .BookId = CType(Row(BookIdField), Integer)
                    End If
                    If Not IsDBNull(Row(ViewIdField)) Then
                        .ViewId = CType(Row(ViewIdField), Integer)
                    End If
                    If Not IsDBNull(Row(EventTypeIdField)) Then
                        ' The stored integer is converted to the eEventType enum.
                        .EventTypeId = CType(Row(EventTypeIdField), CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType)
                    End If
                    ' This column has no DBNull check; DBNull.ToString returns an empty string, so
                    ' a null delegate name becomes "" after trimming.
                    .xBookDelegateName = Row(xBookDelegateNameField).ToString().Trim

                    If Not IsDBNull(Row(InParameters)) Then
                        .InParameters = CStr(Row(InParameters))
                    End If

                    If Not IsDBNull(Row(OutParameters)) Then
                        .OutParameters = CStr(Row(OutParameters))
                    End If


                End With
            Else
                Throw New Exception("No recibí el registro para crear el objeto BookEvent")
            End If

            Return SpEvInfo
        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_BookSpecialEvent.GetEntityObject: {0}", ex.Message))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Sends the six non-key columns; num_doc is not in the list. Numbers are converted to strings
    ''' with CStr and tagged Numero, text is tagged Texto, and the method returns whatever
    ''' InsertinBook returns.
    ''' </summary>
    Public Shared Function Insert(SpecialEventInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo) As Integer
        Try
            Dim ListOfFields As New List(Of LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues)
            With SpecialEventInfo
                ListOfFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(BookIdField, CStr(.BookId), ModEnums.FieldType.Numero))
                ListOfFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(ViewIdField, CStr(.ViewId), ModEnums.FieldType.Numero))
                ' The enum is cast to Integer first, so its numeric value is stored rather than
                ' its name.
                ListOfFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(EventTypeIdField, CStr(CType(.EventTypeId, Integer)), ModEnums.FieldType.Numero))
                ListOfFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(xBookDelegateNameField, CStr(.xBookDelegateName), ModEnums.FieldType.Texto))
                ListOfFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(InParameters, CStr(.InParameters), ModEnums.FieldType.Texto))
                ListOfFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(OutParameters, CStr(.OutParameters), ModEnums.FieldType.Texto))
            End With

            Return InsertinBook(BookName, ListOfFields, Nothing)

        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_BookSpecialEvent.Insert: {0}", ex.Message))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Writes BookId, ViewId, EventTypeId and xBookDelegateName to the row whose key is .Id;
    ''' InParameters and OutParameters are not in this field list. Any exception is logged and
    ''' turned into a return value of -1, so callers must check the result instead of catching.
    ''' </summary>
    Public Shared Function Update(SpecialEventInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo) As Long
        Try
            Dim ListOfFields As New List(Of LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues)
            With SpecialEventInfo
                ListOfFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(BookIdField, CStr(.BookId), ModEnums.FieldType.Numero))
                ListOfFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(ViewIdField, CStr(.ViewId), ModEnums.FieldType.Numero))
                ListOfFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(EventTypeIdField, CStr(CType(.EventTypeId, Integer)), ModEnums.FieldType.Numero))
                ListOfFields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(xBookDelegateNameField, CStr(.xBookDelegateName), ModEnums.FieldType.Texto))
                Return UpdateinBook(BookName, ListOfFields, Nothing, .Id)
            End With

        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_BookSpecialEvent.Update: {0}", ex.Message))
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Query by example: each of BookId, ViewId, EventTypeId, Id and xBookDelegateName that differs
    ''' from its value on a newly constructed BookSpecialEventInfo adds an equality condition,
    ''' joined with " and ". For example, with only BookId = 5 set, the query is "select * from
    ''' &lt;header&gt; where BookId = 5 and num_doc &gt; 0". With nothing set, every row with a
    ''' positive key is returned.
    ''' </summary>
    Public Shared Function FindBy(SpecialEvent As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo) As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo)
        Dim SpEvInfoList As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo) = Nothing
        Try
            If Not IsNothing(SpecialEvent) Then
                Dim Header As String = GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(Header) Then
                    ' TempSpEvInfo supplies only the default values to compare against, so a
                    ' property whose wanted value equals its default cannot be used as a filter.
                    Dim TempSpEvInfo As New CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
                    Dim WhereAdd As New Text.StringBuilder
                    With SpecialEvent
                        If .BookId <> TempSpEvInfo.BookId Then
                            ' " and " is added only once the builder already holds a condition, so
                            ' the text never starts with a separator.
                            If WhereAdd.ToString.Trim <> "" Then WhereAdd.Append(" and ")
                            WhereAdd.Append(String.Format("{0} = {1}", BookIdField, .BookId))
                        End If
                        If .ViewId <> TempSpEvInfo.ViewId Then
                            If WhereAdd.ToString.Trim <> "" Then WhereAdd.Append(" and ")
                            WhereAdd.Append(String.Format("{0} = {1}", ViewIdField, .ViewId))
                        End If
                        If .EventTypeId <> TempSpEvInfo.EventTypeId Then
                            If WhereAdd.ToString.Trim <> "" Then WhereAdd.Append(" and ")
                            WhereAdd.Append(String.Format("{0} = {1}", EventTypeIdField, CType(.EventTypeId, Integer)))
                        End If
                        If .Id <> TempSpEvInfo.Id Then
                            If WhereAdd.ToString.Trim <> "" Then WhereAdd.Append(" and ")
                            WhereAdd.Append(String.Format("{0} = {1}", IdField, .Id))
                        End If


                        If .xBookDelegateName <> TempSpEvInfo.xBookDelegateName Then
                            If WhereAdd.ToString.Trim <> "" Then WhereAdd.Append(" and ")
                            ' The text value is quoted and passed through sqlEscape; the numeric
                            ' filters above are formatted directly.
                            WhereAdd.Append(String.Format("{0} = '{1}'", xBookDelegateNameField, LORVAVEX.EVRERA.Funciones.sqlEscape(.xBookDelegateName)))
                        End If

                    End With

                    ' The closing num_doc > 0 condition is always appended, so the WHERE clause is
                    ' never empty even when no filter was set.
                    If WhereAdd.ToString.Trim <> "" Then WhereAdd.Append(" and ")
                    WhereAdd.Append(String.Format("{0} > 0", IdField))

                    Dim sQuery As String = String.Format("select * from {0} where {1}", Header, WhereAdd.ToString)
                    Dim SpEvDT As System.Data.DataTable = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sQuery, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    ' When no row matches, SpEvInfoList stays Nothing rather than becoming an
                    ' empty list.
                    If Not IsNothing(SpEvDT) AndAlso SpEvDT.Rows.Count > 0 Then
                        SpEvInfoList = New List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo)
                        For Each DR As System.Data.DataRow In SpEvDT.Rows
                            Dim SpecialEv As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo = GetEntityObject(DR)
                            ' Rows whose converted Id is not positive are left out of the result.
                            If Not IsNothing(SpecialEv) AndAlso SpecialEv.Id > 0 Then
                                SpEvInfoList.Add(SpecialEv)
                            End If
                        Next
                    End If
                Else
                    Throw New Exception(String.Format("No pude encontrar la tabla de encabezado del book {0}", BookName))
                End If
            Else
                Throw New Exception("No recibí una instacia de eventos especiales.")
            End If

        Catch ex As Exception
            Dim sMsgError As String = String.Format("CLS_BookSpecialEvent.FindBy: {0}", ex.Message)
            Console.WriteLine(sMsgError)
            ' The caught exception is replaced by a plain Exception whose message carries the
            ' class and method prefix; the original exception is not attached to it.
            Throw New Exception(sMsgError)
        End Try
        Return SpEvInfoList
    End Function

End Class
End Namespace
