' Reads and writes the records of one book, "iIntegradorSubConjuntos", whose header table name is
' looked up on each call through Functions.GetHeaderTableName. Read methods build SQL text, run it
' with SQL.SQLDisconectedSchema.ExecuteDatatable on the system connection string, and turn rows
' into CLS_SubConjuntosIntegradorInfo objects through the DataRow overload of GetEntityObject,
' which the Id lookup and FindBy both reuse. Writes do not build SQL here; they pass lists of
' name, value and type entries to Functions.InsertinBook or Functions.UpdateinBook. The num_doc
' column acts as the record id, and the list queries keep only rows where num_doc is greater than
' 0.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.CONSTANTS
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.EntityObject
Imports LORVAVEX.EVRERA.Windows.ModEnums
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess
Imports System.Text

Namespace eBOOK.DataLayer.InternalBooks
    Public Class CLS_SubConjuntosIntegradorDAL


        ''' <summary>
        ''' Every method resolves its table and does its writes through this book key, so changing
        ''' it moves all reads and writes together.
        ''' </summary>
        Public Const BookName As String = "iIntegradorSubConjuntos"

        ''' <summary>
        ''' Returns Nothing when the table name is blank or no row matches. When several rows match,
        ''' only the first is mapped. Errors are logged to the console and thrown again.
        ''' </summary>
        Public Shared Function GetEntityObject(Id As Long) As CLS_SubConjuntosIntegradorInfo
            Dim SubConjunto As CLS_SubConjuntosIntegradorInfo = Nothing

            Try
                Dim TableName As String = Functions.GetHeaderTableName(BookName)

                If TableName IsNot Nothing AndAlso TableName.Trim() <> "" Then
                    ' The Id is written straight into the text. For example, Id 42 gives "SELECT *
                    ' FROM <table> WHERE num_doc = 42;".
                    Dim Consulta As String = String.Format("SELECT * FROM {0} WHERE {1} = {2};", TableName, "num_doc", Id)
                    Dim Datos As DataTable = SQL.SQLDisconectedSchema.ExecuteDatatable(Consulta, [GLOBAL].CONFIG.SystemConnectionString)

                    If Datos IsNot Nothing AndAlso Datos.Rows.Count > 0 Then
                        Dim oRow As DataRow = Datos.Rows(0)
                        SubConjunto = GetEntityObject(oRow)
                    End If
                End If

            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_SubConjuntosIntegradorDAL.GetEntityObject: {0}", ex.Message))
                Throw ex
            End Try

            Return SubConjunto
        End Function

        ''' <summary>
        ''' A DBNull in any of the three numeric columns leaves that property at the value the new
        ''' Info object starts with. A Nothing row raises an exception, which this method's own
        ''' catch logs and throws again.
        ''' </summary>
        Public Shared Function GetEntityObject(Row As DataRow) As CLS_SubConjuntosIntegradorInfo
            Try
                Dim oEntityObject As New CLS_SubConjuntosIntegradorInfo

                If (Row IsNot Nothing) Then
                    With oEntityObject
                        If (Not IsDBNull(Row("num_doc"))) Then .Id = Row("num_doc")
                        If (Not IsDBNull(Row("IntegradorId"))) Then .IntegradorId = Row("IntegradorId")
                        If (Not IsDBNull(Row("SubconjuntoId"))) Then .SubconjuntoId = Row("SubconjuntoId")
                        ' This column has no DBNull check. DBNull.Value.ToString() yields an empty
                        ' string, so a null name becomes "".
                        .SubconjuntoName = Row("SubconjuntoName").ToString().Trim()
                    End With
                Else
                    Throw New Exception("No recibí el registro para crear el objeto BookEvent")
                End If

                Return oEntityObject

            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_SubConjuntosIntegradorDAL.GetEntityObject: {0}", ex.Message))
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Returns the num_doc of the first row with this IntegradorId and SubconjuntoId pair. It
        ''' returns 0 when there is no match or the table name is blank, so callers cannot tell
        ''' those cases from a stored id of 0.
        ''' </summary>
        Public Shared Function GetIdRelacion_IntegradorIdSubConjuntoId(idIntegrador As Integer, idSubconjunto As Integer) As Integer
            Dim idSubConjuntoIntegrador As Integer = 0

            Try
                Dim TableName As String = Functions.GetHeaderTableName(BookName)

                If TableName IsNot Nothing AndAlso TableName.Trim() <> "" Then
                    Dim Consulta As String = String.Format("SELECT * FROM {0} WHERE IntegradorId={1} AND SubconjuntoId={2};", TableName, idIntegrador, idSubconjunto)
                    Dim Datos As DataTable = SQL.SQLDisconectedSchema.ExecuteDatatable(Consulta, [GLOBAL].CONFIG.SystemConnectionString)

                    If Datos IsNot Nothing AndAlso Datos.Rows.Count > 0 Then
                        ' The value goes through text before conversion. For example, "17 " is
                        ' trimmed to "17" and CInt gives 17, while non-numeric text throws into
                        ' the catch below.
                        idSubConjuntoIntegrador = CInt(Datos.Rows(0).Item("NUM_DOC").ToString().Trim())
                        Return idSubConjuntoIntegrador
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_SubConjuntosIntegradorDAL.GetEntityObject: {0}", ex.Message))
                Throw ex
            End Try

            Return idSubConjuntoIntegrador
        End Function

        ''' <summary>
        ''' num_doc is not among the fields sent. The Integer returned is whatever
        ''' Functions.InsertinBook returns for the new record.
        ''' </summary>
        Public Shared Function Insert(SubConjuntosInfo As CLS_SubConjuntosIntegradorInfo) As Integer
            Dim Fields As New List(Of CLS_FieldValues)
            With SubConjuntosInfo
                Fields.Add(New CLS_FieldValues("IntegradorId", .IntegradorId, ModEnums.FieldType.Numero))
                Fields.Add(New CLS_FieldValues("SubconjuntoId", .SubconjuntoId, ModEnums.FieldType.Numero))
                Fields.Add(New CLS_FieldValues("SubconjuntoName", .SubconjuntoName, ModEnums.FieldType.Texto))
            End With

            Return Functions.InsertinBook(BookName, Fields, Nothing)
        End Function

        ''' <summary>
        ''' The Id is sent both as the num_doc field and as the record key argument to
        ''' Functions.UpdateinBook, and that call's Long result is passed back.
        ''' </summary>
        Public Shared Function Update(SubConjuntosInfo As CLS_SubConjuntosIntegradorInfo) As Long
            Dim Fields As New List(Of CLS_FieldValues)
            With SubConjuntosInfo
                Fields.Add(New CLS_FieldValues("num_doc", .Id, ModEnums.FieldType.Numero))
                Fields.Add(New CLS_FieldValues("IntegradorId", .IntegradorId, ModEnums.FieldType.Numero))
                Fields.Add(New CLS_FieldValues("SubconjuntoId", .SubconjuntoId, ModEnums.FieldType.Numero))
                Fields.Add(New CLS_FieldValues("SubconjuntoName", .SubconjuntoName, ModEnums.FieldType.Texto))
            End With

            Return Functions.UpdateinBook(BookName, Fields, Nothing, SubConjuntosInfo.Id)
        End Function

        ''' <summary>
        ''' Returns only SubconjuntoId and SubconjuntoName for one IntegradorId, skipping rows with
        ''' num_doc of 0 or less. There is no table-name check or Try block here, so any failure
        ''' reaches the caller unlogged.
        ''' </summary>
        Public Shared Function getSimpleTableByIdConfig(IdIntegradorConfig As Integer) As DataTable
            Dim TableNameHead As String = Functions.GetHeaderTableName(BookName)
            Dim Datos As DataTable
            Dim Consulta As String

            Consulta = "SELECT SubconjuntoId,SubconjuntoName"
            Consulta &= " FROM " & TableNameHead
            Consulta &= " WHERE IntegradorId = " & IdIntegradorConfig & " AND num_doc > 0 "
            Datos = SQL.SQLDisconectedSchema.ExecuteDatatable(Consulta, [GLOBAL].CONFIG.SystemConnectionString)

            Return Datos
        End Function

        ''' <summary>
        ''' Works as a query by example. Each property that differs from a freshly constructed Info
        ''' object becomes an equality condition, and the conditions are joined with " and ".
        ''' </summary>
        Public Shared Function FindBy(SubConjuntosIntegradorInfo As CLS_SubConjuntosIntegradorInfo) As List(Of CLS_SubConjuntosIntegradorInfo)
            Dim Subconjuntos As List(Of CLS_SubConjuntosIntegradorInfo) = Nothing

            Try
                If SubConjuntosIntegradorInfo IsNot Nothing Then
                    Dim TableName As String = Functions.GetHeaderTableName(BookName)

                    If Not String.IsNullOrEmpty(TableName) Then
                        Dim BaseEntityObject As New CLS_SubConjuntosIntegradorInfo
                        Dim sb As New Text.StringBuilder
                        Dim Consulta As String
                        Dim Datos As DataTable
                        With SubConjuntosIntegradorInfo
                            ' For example, a filter with IntegradorId 5 and every other property
                            ' at its default builds "IntegradorId = 5", which then becomes
                            ' "IntegradorId = 5 and num_doc > 0".
                            If .IntegradorId <> BaseEntityObject.IntegradorId Then
                                If sb.ToString().Trim() <> "" Then sb.Append(" and ")
                                sb.Append(String.Format("{0} = {1}", "IntegradorId", .IntegradorId))
                            End If
                            If .SubconjuntoId <> BaseEntityObject.SubconjuntoId Then
                                If sb.ToString().Trim() <> "" Then sb.Append(" and ")
                                sb.Append(String.Format("{0} = {1}", "SubconjuntoId", .SubconjuntoId))
                            End If
                            If .Id <> BaseEntityObject.Id Then
                                If sb.ToString().Trim() <> "" Then sb.Append(" and ")
                                sb.Append(String.Format("{0} = {1}", "num_doc", .Id))
                            End If

                            ' The name is compared case-insensitively with the default, so
                            ' differing only in letter case adds no condition. When a condition is
                            ' added, the value is passed through Funciones.sqlEscape and wrapped
                            ' in quotes.
                            If String.Compare(.SubconjuntoName, BaseEntityObject.SubconjuntoName, True) <> 0 Then
                                If sb.ToString().Trim() <> "" Then sb.Append(" and ")
                                sb.Append(String.Format("{0} = '{1}'", "SubconjuntoName", Funciones.sqlEscape(.SubconjuntoName)))
                            End If
                        End With

                        ' The num_doc > 0 condition is always appended, so the WHERE clause is
                        ' never empty. A filter with every property at its default returns all
                        ' rows with a positive num_doc, ordered by num_doc.
                        If sb.ToString().Trim() <> "" Then sb.Append(" and ")
                        sb.Append(String.Format("{0} > 0", "num_doc"))
                        Consulta = String.Format("SELECT * FROM {0} WHERE {1} ORDER BY num_doc", TableName, sb.ToString())
                        Datos = SQL.SQLDisconectedSchema.ExecuteDatatable(Consulta, [GLOBAL].CONFIG.SystemConnectionString)

                        ' A list is built only when rows come back. Otherwise control falls
                        ' through to the final Return, where Subconjuntos is still Nothing, so
                        ' callers get Nothing rather than an empty list.
                        If Datos IsNot Nothing AndAlso Datos.Rows.Count > 0 Then
                            Dim SubItems As New List(Of CLS_SubConjuntosIntegradorInfo)
                            For Each Row As DataRow In Datos.Rows
                                SubItems.Add(GetEntityObject(Row))
                            Next
                            Return SubItems
                        End If
                    Else
                        Throw New Exception(String.Format("No pude encontrar la tabla de encabezado del book {0}", BookName))
                    End If
                Else
                    Throw New Exception("No recibí una instacia de connections.")
                End If
            Catch ex As Exception
                ' A Nothing argument, a missing table and query failures all end up here. Each is
                ' logged and rethrown as a plain Exception carrying only the prefixed message, so
                ' the original exception type is not kept.
                Dim message As String = String.Format("CLS_SubConjuntosIntegrad.FindBy: {0}", ex.Message)
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try

            Return Subconjuntos
        End Function

    End Class
End Namespace
