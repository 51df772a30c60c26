' Reads and writes client subset records, each holding a name, a description and a statement text,
' in the header table of the book named by BookName. Most methods first resolve that header table
' name through the eBOOK data layer. They then either build SQL text that ExecuteDatatable runs
' against the system connection string, or pass a list of field values to the book insert and
' update helpers. Returned rows become CLS_ClientSubsetInfo objects through the DataRow overload
' of GetEntityObject, which both the Id overload and FindBy call. Each method catches any
' exception, writes a prefixed message to the console and throws a new exception carrying that
' message.
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Funciones

Namespace CRM.DataLayer
Public Class CLS_ClientSubsetDAL
    ''' <summary>
    ''' Book key passed to GetHeaderTableName, InsertinBook and UpdateinBook; changing it points the
    ''' methods that use it at a different book's header table.
    ''' </summary>
    Public Const BookName As String = "iCRM_ClientSubset"

#Region "/// Create ///"
    ''' <summary>
    ''' GetEntityObject
    ''' </summary>
    ''' <param name="Id"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetEntityObject(ByVal Id As Integer) As CLS_ClientSubsetInfo
        ' Stays Nothing when the query finds no row, so an unknown Id gives the caller Nothing
        ' rather than an exception.
        Dim objResult As CLS_ClientSubsetInfo = Nothing

        Try
            ''' Determino el nombre de la tabla de CLS_ClientSubsetInfo
            Dim Table As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)

            If Not String.IsNullOrEmpty(Table) Then
                ' Id is an Integer, so it is formatted straight into the text; for Id 42 and a
                ' table named T this yields select * from T where num_doc = 42.
                Dim Sql As String = String.Format("select * from {0} where num_doc = {1}", Table, Id)
                Dim dt As System.Data.DataTable = ExecuteDatatable(Sql, [GLOBAL].CONFIG.SystemConnectionString)
                ' Only the first row is mapped; Exit Try leaves the block and control falls
                ' through to Return objResult.
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    objResult = GetEntityObject(dt.Rows(0))
                    Exit Try
                End If
            Else
                ' An empty header table name is reported as an error; the Catch below prefixes
                ' this message with the method name before rethrowing.
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
            End If

        Catch ex As Exception
            Dim strError As String = String.Format("CLS_ClientSubsetInfo.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(strError)
            ' Only the message text is rethrown, so the caller does not receive the original
            ' exception type or its stack trace.
            Throw New Exception(strError)
        End Try
        Return objResult
    End Function
    ''' <summary>
    ''' Objeto GetEntityObject
    ''' </summary>
    ''' <param name="Row">DataRow del Objeto CLS_ClientSubsetInfo</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetEntityObject(ByVal Row As System.Data.DataRow) As CLS_ClientSubsetInfo
        Try
            If Not Row Is Nothing Then
                Dim objResult As New CLS_ClientSubsetInfo
                With objResult
                    ' num_doc is copied only when it is not null, so a null key leaves Id at
                    ' whatever value a new object starts with.
                    If Not IsDBNull(Row("num_doc")) Then .Id = Row("num_doc")
                    ' ToString on a DBNull gives an empty string, so null text columns become
                    ' empty trimmed strings rather than Nothing.
                    .Nombre = Row("Nombre").ToString.Trim()
                    .Descripcion = Row("Descripcion").ToString.Trim()
                    .Sentencia = Row("Sentencia").ToString.Trim()
                End With
                Return objResult
            Else
                ' A Nothing row is raised as an error, unlike the Id overload, which returns
                ' Nothing when no row is found.
                Throw New Exception("No recibí el parámetro correctamente.")
            End If

        Catch ex As Exception
            Dim strError As String = String.Format("CLS_ClientSubsetDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try
    End Function
#End Region

#Region "/// Default Methods ///"
    ''' <summary>
    ''' Inserta objeto de negocios CLS_ClientSubsetInfo 
    ''' </summary>
    ''' <param name="ViewConfig"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Insert(ByVal ViewConfig As CLS_ClientSubsetInfo) As Integer
        Try
            If Not ViewConfig Is Nothing Then
                With ViewConfig
                    ' Id is not sent on insert; only the three text fields go to InsertinBook, and
                    ' its Integer result is returned unchanged.
                    Dim iFields As New List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)
                    iFields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Nombre", .Nombre, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                    iFields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Descripcion", .Descripcion, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                    iFields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Sentencia", .Sentencia, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))

                    Return eBOOK.DataLayer.Functions.InsertinBook(BookName, iFields, Nothing)
                End With

            Else
                Throw New Exception("No recibí los parámetros para realizar esta operación.")
            End If
        Catch ex As Exception
            Dim strError As String = String.Format("CLS_ClientSubsetDAL.Insert: {0}", ex.Message)
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try
    End Function
    ''' <summary>
    ''' Actualiza Objeto CLS_ClientSubsetInfo
    ''' </summary>
    ''' <param name="ViewConfig"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Update(ByVal ViewConfig As CLS_ClientSubsetInfo) As Integer
        Try
            If Not ViewConfig Is Nothing Then
                With ViewConfig
                    Dim uFields As New List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)
                    ' Update also sends num_doc as a number field and passes .Id again as the last
                    ' argument to UpdateinBook; CStr turns Id 7 into the text 7.
                    uFields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("num_doc", CStr(.Id), LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    uFields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Nombre", .Nombre, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                    uFields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Descripcion", .Descripcion, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                    uFields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Sentencia", .Sentencia, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))

                    Return eBOOK.DataLayer.Functions.UpdateinBook(BookName, uFields, Nothing, .Id)
                End With

            Else
                Throw New Exception("No recibí los parámetros para realizar esta operación.")
            End If
        Catch ex As Exception
            Dim strError As String = String.Format("CLS_ClientSubsetDAL.Update: {0}", ex.Message)
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try
    End Function
    ''' <summary>
    ''' Consulta Objeto de Negocios
    ''' </summary>
    ''' <param name="ViewConfig"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function FindBy(ByVal ViewConfig As CLS_ClientSubsetInfo) As List(Of CLS_ClientSubsetInfo)
        ' Stays Nothing when no row matches or no table name is found, so callers receive Nothing,
        ' not an empty list.
        Dim objResult As List(Of CLS_ClientSubsetInfo) = Nothing
        Try
            If Not ViewConfig Is Nothing Then
                ''' Determino el nombre de la tabla de tabla CLS_ClientSubsetInfo
                Dim Table As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)

                ' Unlike the other lookups, an empty table name here raises nothing; the method
                ' just returns Nothing.
                If Not String.IsNullOrEmpty(Table) Then

                    ' A freshly constructed object supplies each property's default; only
                    ' properties that differ from those defaults become filter terms, so a
                    ' ViewConfig left at its defaults filters only on num_doc > 0.
                    Dim hReport As New CLS_ClientSubsetInfo
                    Dim sb As New Text.StringBuilder

                    With ViewConfig
                        If .Id <> hReport.Id Then
                            ' The and separator is added only when an earlier term exists, so the
                            ' clause never begins with and.
                            If Not String.IsNullOrEmpty(sb.ToString.Trim) Then sb.Append(" and ")
                            sb.Append(String.Format("{0} = {1}", "num_doc", .Id))
                        End If

                        ' The test ignores case and surrounding spaces, but the value written into
                        ' the SQL is the untrimmed original passed through sqlEscape, as in Nombre
                        ' = 'Norte'.
                        If .Nombre.Trim.ToUpper <> hReport.Nombre.Trim.ToUpper Then
                            If Not String.IsNullOrEmpty(sb.ToString.Trim) Then sb.Append(" and ")
                            sb.Append(String.Format("{0} = '{1}'", "Nombre", sqlEscape(.Nombre)))
                        End If
                        If .Descripcion.Trim.ToUpper <> hReport.Descripcion.Trim.ToUpper Then
                            If Not String.IsNullOrEmpty(sb.ToString.Trim) Then sb.Append(" and ")
                            sb.Append(String.Format("{0} = '{1}'", "Descripcion", sqlEscape(.Descripcion)))
                        End If
                        If .Sentencia.Trim.ToUpper <> hReport.Sentencia.Trim.ToUpper Then
                            If Not String.IsNullOrEmpty(sb.ToString.Trim) Then sb.Append(" and ")
                            sb.Append(String.Format("{0} = '{1}'", "Sentencia", sqlEscape(.Sentencia)))
                        End If
                    End With

                    ' num_doc > 0 is appended in every case, so the WHERE clause is never empty;
                    ' if only Id differs from its default and is 3, the clause becomes num_doc = 3
                    ' and num_doc > 0.
                    If Not String.IsNullOrEmpty(sb.ToString) Then sb.Append(" and ")
                    sb.Append("num_doc > 0")

                    ' Rows are ordered by num_doc, so the returned list follows key order.
                    Dim Sql As String = String.Format("select * from {0} where {1} order by {2};", Table, sb.ToString, "num_doc")

                    Dim dt As System.Data.DataTable = ExecuteDatatable(Sql, [GLOBAL].CONFIG.SystemConnectionString)
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        Dim objResults As New List(Of CLS_ClientSubsetInfo)
                        For Each row As System.Data.DataRow In dt.Rows
                            ' Each row goes through the DataRow overload, so a mapping error on
                            ' any row aborts the whole search through the Catch below.
                            objResults.Add(GetEntityObject(row))
                        Next
                        objResult = objResults
                        Exit Try
                    End If

                End If
            Else
                Throw New Exception("No recibí una referencia del objeto Client Subset")
            End If

        Catch ex As Exception
            Dim strError As String = String.Format("CLS_CustomerAdditionalDAL.FindBy: {0}", ex.Message)
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try
        Return objResult
    End Function
    ''' <summary>
    ''' Get DataTable CLS_ClientSubsetInfo
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetSimpleReport() As System.Data.DataTable
        Try
            ''' Determino el nombre de la tabla del book 
            Dim TableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(TableName) Then
                Dim sql As New Text.StringBuilder
                With sql
                    ' The Num_Doc > 0 filter matches the one FindBy always adds; all columns come
                    ' back as a raw DataTable without mapping.
                    .AppendLine(String.Format("Select * From {0} where Num_Doc > 0", TableName))
                End With

                Return ExecuteDatatable(sql.ToString, [GLOBAL].CONFIG.SystemConnectionString)
            Else
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", BookName))
            End If

        Catch ex As Exception
            Dim strError As String = String.Format("CLS_ClientSubsetDAL.GetSimpleReport: {0}", ex.Message)
            Console.WriteLine(strError)
            Throw New Exception(strError)

        End Try
    End Function
    ''' <summary>
    ''' Regresa los campos de Nombre y Id del Client Subset
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetSimpleHelpTable() As System.Data.DataTable
        Try
            ''' Determino el nombre de la tabla del book 
            Dim TableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(TableName) Then
                Dim sql As New Text.StringBuilder
                With sql
                    ' Only num_doc and Nombre are selected, giving a two-column table keyed by
                    ' num_doc.
                    .AppendLine(String.Format("Select {0}, {1} From {2} where Num_Doc > 0", "num_doc", "Nombre", TableName))
                End With

                Return ExecuteDatatable(sql.ToString, [GLOBAL].CONFIG.SystemConnectionString)
            Else
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", BookName))
            End If

        Catch ex As Exception
            Dim strError As String = String.Format("CLS_ClientSubsetDAL.GetSimpleHelpTable: {0}", ex.Message)
            Console.WriteLine(strError)
            Throw New Exception(strError)

        End Try
    End Function
#End Region

#Region "Metodos Adicionales"
    ''' <summary>
    ''' Query de la vista default de clientes activos con los campos Id, RFC, NombreComercial, RazonSocial, Ejecutivo y Giro
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDefaultViewQuery() As String
        ' Stays an empty string when any of the three header tables cannot be resolved; no
        ' exception is raised in that case.
        Dim strQuery As String = ""
        Try
            '''Determino el nombre de la tabla del libro eClient
            Dim ClientTable As String = eBOOK.DataLayer.Functions.GetHeaderTableName("eClient")
            Dim EjecutivesTable As String = eBOOK.DataLayer.Functions.GetHeaderTableName("TabPass_Sistema")
            Dim CoreBusinessTable As String = eBOOK.DataLayer.Functions.GetHeaderTableName("iCRM_CoreBusiness")

            ' All three names are required because the query joins the client table to both the
            ' executives table and the core business table.
            If Not String.IsNullOrEmpty(ClientTable) AndAlso Not String.IsNullOrEmpty(EjecutivesTable) AndAlso Not String.IsNullOrEmpty(CoreBusinessTable) Then
                Dim sql As New Text.StringBuilder

                sql.AppendFormat("select Client.{0} as Id, Client.{1}, Client.{2} ", "num_doc", "RFC", "NombreComercial")
                sql.AppendFormat(", Client.{0}, Ejecutivo.{1} as Ejecutivo, CoreBusiness.{2} as Giro ", "RazonSocial", "nombrepw", "CoreBusiness")

                sql.AppendFormat("from {0} Client ", ClientTable)
                ' Left outer joins keep clients whose ExecutiveId or CoreBusinessId matches no
                ' row; Ejecutivo and Giro then come back null for them.
                sql.AppendFormat("left outer join {0} Ejecutivo on (Client.{1} = Ejecutivo.NUM_DOC) ", EjecutivesTable, "ExecutiveId")
                sql.AppendFormat("left outer join {0} CoreBusiness on (Client.{1} = CoreBusiness.NUM_DOC) ", CoreBusinessTable, "CoreBusinessId")

                ' Only clients with IsActive equal to 1 and a positive num_doc qualify; the text
                ' has no ORDER BY clause.
                sql.AppendFormat("where Client.{0} = 1 and client.{1} > 0", "IsActive", "num_doc")

                ' The query is only built and returned as text; running it is left to the caller.
                strQuery = sql.ToString

            End If
        Catch ex As Exception
            Dim strError As String = String.Format("CLS_TAB_EST.Delete: {0}", ex.Message)
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try
        Return (strQuery)
    End Function

#End Region
End Class
End Namespace
