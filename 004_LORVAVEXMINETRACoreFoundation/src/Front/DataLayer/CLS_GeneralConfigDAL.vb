' Reads and writes one general configuration record, made of several numeric book ids, kept in the
' header table of the book named by BookName. GetEntityObject() looks up that table, fetches the
' row with the highest positive num_doc and hands it to the DataRow overload, which copies columns
' into a CLS_GeneralConfigInfo. Insert and Update send the same numeric fields through the eBOOK
' book functions, and Update also sends Id as num_doc. Every method logs failures to the console
' and rethrows a plain Exception whose message starts with a method prefix.
Namespace Front.DataLayer
Public Class CLS_GeneralConfigDAL
    ''' <summary>
    ''' Book name used by all three methods, both to find the header table and to insert or update
    ''' through the book functions.
    ''' </summary>
    Public Const BookName As String = "iFrontGeneralConfig"

    Public Shared Function GetEntityObject() As EntityObjects.CLS_GeneralConfigInfo
        Try
            ' An empty or missing table name goes to the Else branch and throws; the Catch below
            ' then adds the method prefix to that message.
            Dim TableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(TableName) Then
                ' Picks the newest record: with num_doc values 3, 7 and 0 the row with 7 is
                ' returned, and rows with num_doc 0 or less are never chosen.
                Dim query As String = String.Format("select top 1 * from {0} where num_doc > 0 order by num_doc desc", TableName)
                Dim dt As DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(query, Procnasa.GLOBAL.CONFIG.SystemConnectionString)
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    Return GetEntityObject(dt.Rows(0))
                Else
                    ' When no row matches, a new default object is returned instead of Nothing, so
                    ' callers cannot tell "no record" apart by a null check.
                    Return New EntityObjects.CLS_GeneralConfigInfo()
                End If
            Else
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
            End If

        Catch ex As Exception
            ' The caught exception is replaced by a new Exception carrying only its message, so an
            ' error from the overload reaches callers prefixed twice, e.g.
            ' "CLS_GeneralConfigDAL.GetEntityObject: CLS_GeneralConfigDAL.GetEntityObject: ...".
            Dim msgErr As String = String.Format("CLS_GeneralConfigDAL.GetEntityObject: {0}", ex.Message)
            System.Console.WriteLine(msgErr)
            Throw New Exception(msgErr)
        End Try
    End Function

    Public Shared Function GetEntityObject(ByVal Row As DataRow) As EntityObjects.CLS_GeneralConfigInfo
        Try
            ' A Nothing row throws here and is rewrapped by the Catch below like any other error.
            If Not Row Is Nothing Then
                Dim ObjToReturn As New EntityObjects.CLS_GeneralConfigInfo()
                With ObjToReturn
                    ' DBNull columns are skipped, so the property keeps what the new object holds;
                    ' assignments rely on implicit conversion from Object, and a missing column or
                    ' a failed conversion ends in the Catch.
                    If Not IsDBNull(Row("num_doc")) Then .Id = Row("num_doc")
                    If Not IsDBNull(Row("Db_CapctBookId")) Then .Db_CapctBookId = Row("Db_CapctBookId")
                    If Not IsDBNull(Row("Db_DatosBookId")) Then .Db_DatosBookId = Row("Db_DatosBookId")
                    If Not IsDBNull(Row("Tab_EstBookId")) Then .Tab_EstBookId = Row("Tab_EstBookId")
                    If Not IsDBNull(Row("Tabcia73BookId")) Then .Tabcia73BookId = Row("Tabcia73BookId")
                    If Not IsDBNull(Row("Tab_htBookId")) Then .Tab_htBookId = Row("Tab_htBookId")
                    If Not IsDBNull(Row("Tab_tcBookId")) Then .Tab_tcBookId = Row("Tab_tcBookId")
                    If Not IsDBNull(Row("TabConfBookId")) Then .TabConfBookId = Row("TabConfBookId")
                    If Not IsDBNull(Row("FR240010BookId")) Then .FR240010BookId = Row("FR240010BookId")
                End With
                Return ObjToReturn
            Else
                Throw New Exception("No recibí el parámetro para inicializar el objeto.")
            End If
        Catch ex As Exception
            Dim msgErr As String = String.Format("CLS_GeneralConfigDAL.GetEntityObject: {0}", ex.Message)
            System.Console.WriteLine(msgErr)
            Throw New Exception(msgErr)
        End Try
    End Function

    ''' <summary>
    ''' Adds a record without num_doc, which the book layer is left to assign, and returns
    ''' InsertinBook's result unchanged.
    ''' </summary>
    Public Shared Function Insert(ByVal GeneralCfg As EntityObjects.CLS_GeneralConfigInfo) As Integer
        Try
            If Not GeneralCfg Is Nothing Then
                With GeneralCfg
                    Dim fldValues As New List(Of Common.DataLayer.CLS_FieldValues)
                    ' Every field is tagged Numero; a new id field has to be added here, in Update
                    ' and in the DataRow mapping.
                    fldValues.Add(New Common.DataLayer.CLS_FieldValues("Db_CapctBookId", .Db_CapctBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    fldValues.Add(New Common.DataLayer.CLS_FieldValues("Db_DatosBookId", .Db_DatosBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    fldValues.Add(New Common.DataLayer.CLS_FieldValues("Tab_EstBookId", .Tab_EstBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    fldValues.Add(New Common.DataLayer.CLS_FieldValues("Tabcia73BookId", .Tabcia73BookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    fldValues.Add(New Common.DataLayer.CLS_FieldValues("Tab_htBookId", .Tab_htBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    fldValues.Add(New Common.DataLayer.CLS_FieldValues("Tab_tcBookId", .Tab_tcBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    fldValues.Add(New Common.DataLayer.CLS_FieldValues("TabConfBookId", .TabConfBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    fldValues.Add(New Common.DataLayer.CLS_FieldValues("FR240010BookId", .FR240010BookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))

                    Return eBOOK.DataLayer.Functions.InsertinBook(BookName, fldValues, Nothing)
                End With
            Else
                Throw New Exception("No recibí el parámetro de configuración general.")
            End If
        Catch ex As Exception
            ' Insert and Update log with the prefix "CLS_GeneralConfig_DAO", not the class name,
            ' so console output for them has to be searched by that text.
            Dim msgErr As String = String.Format("CLS_GeneralConfig_DAO.Insert: {0}", ex.Message)
            System.Console.WriteLine(msgErr)
            Throw New Exception(msgErr)
        End Try
    End Function

    Public Shared Function Update(ByVal GeneralCfg As EntityObjects.CLS_GeneralConfigInfo) As Integer
        Try
            If Not GeneralCfg Is Nothing Then
                With GeneralCfg
                    Dim fldValues As New List(Of Common.DataLayer.CLS_FieldValues)
                    ' num_doc is sent as a field and .Id is also passed as the record key below,
                    ' so both take their value from the same property.
                    fldValues.Add(New Common.DataLayer.CLS_FieldValues("num_doc", .Id, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    fldValues.Add(New Common.DataLayer.CLS_FieldValues("Db_CapctBookId", .Db_CapctBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    fldValues.Add(New Common.DataLayer.CLS_FieldValues("Db_DatosBookId", .Db_DatosBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    fldValues.Add(New Common.DataLayer.CLS_FieldValues("Tab_EstBookId", .Tab_EstBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    fldValues.Add(New Common.DataLayer.CLS_FieldValues("Tabcia73BookId", .Tabcia73BookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    fldValues.Add(New Common.DataLayer.CLS_FieldValues("Tab_htBookId", .Tab_htBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    fldValues.Add(New Common.DataLayer.CLS_FieldValues("Tab_tcBookId", .Tab_tcBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    fldValues.Add(New Common.DataLayer.CLS_FieldValues("TabConfBookId", .TabConfBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    fldValues.Add(New Common.DataLayer.CLS_FieldValues("FR240010BookId", .FR240010BookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))

                    Return eBOOK.DataLayer.Functions.UpdateinBook(BookName, fldValues, Nothing, .Id)
                End With
            Else
                Throw New Exception("No recibí el parámetro de configuración general.")
            End If
        Catch ex As Exception
            Dim msgErr As String = String.Format("CLS_GeneralConfig_DAO.Update: {0}", ex.Message)
            System.Console.WriteLine(msgErr)
            Throw New Exception(msgErr)
        End Try
    End Function

End Class
End Namespace
