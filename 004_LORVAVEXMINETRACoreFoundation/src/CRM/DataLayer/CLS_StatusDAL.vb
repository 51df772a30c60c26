' Maps status records held in a book to CLS_StatusInfo objects and back. The read methods first
' resolve the book's header table through Functions.GetHeaderTableName, run SQL text via
' SQL.SQLDisconectedSchema.ExecuteDatatable on CONFIG.SystemConnectionString, and turn rows into
' objects with the DataRow overload of GetEntityObject, shared by the Id lookup and FindBy. Insert
' and Update build no SQL and instead pass Code, Description and Name lists to
' Functions.InsertinBook and Functions.UpdateinBook. Failures are written to the console and
' rethrown as a new Exception prefixed with 'CLS_StatusDAL.' and the method name.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA.GLOBAL

Namespace CRM.DataLayer
''' <summary>
''' Class DAL of Status.
''' </summary>
Public Class CLS_StatusDAL

#Region "Properties"
    ''' <summary>
    ''' Book identifier used both for the header table lookup and for the InsertinBook and
    ''' UpdateinBook calls.
    ''' </summary>
    Public Const BookName As String = "iCRM_Status"
#End Region

#Region "Methods"

    ''' <summary>
    ''' Get an instance of a specified Status, using the Id.
    ''' </summary>
    Public Shared Function GetEntityObject(ByVal Id As Integer) As CLS_StatusInfo
        ' Returned as Nothing when no row carries this num_doc.
        Dim Status As CLS_StatusInfo = Nothing

        Try

            Dim tableName As String = Functions.GetHeaderTableName(BookName)

            If Not String.IsNullOrEmpty(tableName) Then
                ' The Integer Id is inserted as a bare number; no num_doc > 0 condition is added
                ' here, so non-positive Ids are looked up as given.
                Dim query As String = String.Format("select * from {0} where num_doc = {1}", tableName, Id)
                Dim dt As DataTable = SQL.SQLDisconectedSchema.ExecuteDatatable(query, CONFIG.SystemConnectionString)

                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    ' Just the first row is mapped; an error in the row overload is prefixed there
                    ' and again by this catch, so the message reads
                    ' 'CLS_StatusDAL.GetEntityObject: CLS_StatusDAL.GetEntityObject: ...'.
                    Status = GetEntityObject(dt.Rows(0))
                End If
            Else
                ' Thrown inside the Try, so this message also passes through the catch and gains
                ' the method prefix.
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
            End If

        Catch ex As Exception
            ' The catch keeps the message text only; the new Exception has no inner exception, so
            ' callers cannot tell failure types apart.
            Dim fullErrMsg As String = String.Format("CLS_StatusDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(fullErrMsg)
            Throw New Exception(fullErrMsg)
        End Try

        Return Status
    End Function

    ''' <summary>
    ''' Retorna instancia de una estructura CLS_StatusInfo con los valores provenientes de un DataRow de una consulta.
    ''' </summary>
    ''' <remarks>La utilizo en consultas con criterios variables, donde tengo que seleccionar distintas columnas.</remarks>
    Public Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_StatusInfo

        Try
            If Row IsNot Nothing Then
                Dim Status As New CLS_StatusInfo()
                With Status
                    ' NULL text columns become empty strings because DBNull.ToString returns an
                    ' empty string; a missing column makes Item throw.
                    .Description = Row.Item("Description").ToString.Trim()
                    ' Id is assigned only when num_doc is not NULL; otherwise it keeps the value
                    ' the constructor gave it.
                    If Not IsDBNull(Row.Item("num_doc")) Then .Id = CLng(Row.Item("num_doc"))
                    .Name = Row.Item("Name").ToString.Trim()
                    .Code = Row.Item("Code").ToString.Trim()
                End With
                Return Status
            Else
                Throw New Exception("No recibí el parámetro correctamente.")
            End If
        Catch ex As Exception
            Dim fullErrMsg As String = String.Format("CLS_StatusDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(fullErrMsg)
            Throw New Exception(fullErrMsg)
        End Try

    End Function

    ''' <summary>
    ''' Insert a specified Status, returning the Id.
    ''' </summary>
    ''' <param name="nStatus">The instance of CLS_StatusInfo Entity Object.</param>
    Public Shared Function Insert(ByVal nStatus As CLS_StatusInfo) As Integer
        Try
            If nStatus IsNot Nothing Then
                With nStatus
                    ' Only Code, Description and Name are sent; the Integer from InsertinBook is
                    ' returned unchanged.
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
            Dim fullErrMsg As String = String.Format("CLS_StatusDAL.Insert: {0}", ex.Message)
            Console.WriteLine(fullErrMsg)
            Throw New Exception(fullErrMsg)
        End Try
    End Function

    ''' <summary>
    ''' Updates an instance Of Status.
    ''' </summary>
    ''' <param name="nStatus">The instance of CLS_StatusInfo Entity Object to update.</param>
    Public Shared Function Update(ByVal nStatus As CLS_StatusInfo) As Integer
        Try
            If nStatus IsNot Nothing Then
                With nStatus

                    Dim oFieldValuesList As New List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)
                    oFieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Code", .Code, ModEnums.FieldType.Texto))
                    oFieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Description", .Description, ModEnums.FieldType.Texto))
                    ' num_doc goes into the field list as text typed Numero, and the same Id is
                    ' passed separately as the last UpdateinBook argument.
                    oFieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("num_doc", CStr(.Id), ModEnums.FieldType.Numero))
                    oFieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Name", .Name, ModEnums.FieldType.Texto))

                    Return Functions.UpdateinBook(BookName, oFieldValuesList, Nothing, nStatus.Id)
                End With

            Else
                Throw New Exception("No recibí los parámetros para realizar esta operación.")
            End If

        Catch ex As Exception
            Dim fullErrMsg As String = String.Format("CLS_StatusDAL.Update: {0}", ex.Message)
            Console.WriteLine(fullErrMsg)
            Throw New Exception(fullErrMsg)
        End Try
    End Function

    ''' <summary>
    ''' Retrieve a list of a specified Status, by certain Status values.
    ''' </summary>
    ''' <param name="Status">Instance of CLS_StatusInfo.</param>
    ''' <returns>Returns a List(Of CLS_StatusInfo)</returns>
    Public Shared Function FindBy(ByVal Status As CLS_StatusInfo) As List(Of CLS_StatusInfo)
        Dim Lista As List(Of CLS_StatusInfo) = Nothing

        Try

            If Status IsNot Nothing Then

                Dim tableName As String = Functions.GetHeaderTableName(BookName)

                ' An empty table name leads to a Nothing result from FindBy, not an exception.
                If Not String.IsNullOrEmpty(tableName) Then

                    'Limpiar los valores para validar como estan en la tabla.
                    Dim defaultValues As New CLS_StatusInfo()

                    ' Filters come from comparing Status with a new CLS_StatusInfo: each property
                    ' whose value differs from the new instance's adds one equality term.
                    Dim sqlWhere As StringBuilder = New StringBuilder

                    With Status

                        ' Case and outer spaces are ignored in this test, yet the term uses the
                        ' untrimmed Code after sqlEscape.
                        If .Code.Trim.ToUpper <> defaultValues.Code.Trim.ToUpper Then
                            ' Joins terms with ' and ' only after the first one.
                            If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                            sqlWhere.Append(String.Format("{0} = '{1}'", "Code", PROCNASA.Funciones.sqlEscape(.Code)))
                        End If

                        If .Description.Trim.ToUpper <> defaultValues.Description.Trim.ToUpper Then
                            If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                            sqlWhere.Append(String.Format("{0} = '{1}'", "Description", PROCNASA.Funciones.sqlEscape(.Description)))
                        End If

                        ' Id is tested exactly and emitted without quotes, e.g. num_doc = 3.
                        If .Id <> defaultValues.Id Then
                            If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                            sqlWhere.Append(String.Format("{0} = {1}", "num_doc", .Id))
                        End If

                        If .Name.Trim.ToUpper <> defaultValues.Name.Trim.ToUpper Then
                            If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                            sqlWhere.Append(String.Format("{0} = '{1}'", "Name", PROCNASA.Funciones.sqlEscape(.Name)))
                        End If

                    End With

                    If Not String.IsNullOrEmpty(sqlWhere.ToString()) Then sqlWhere.Append(" and ")

                    ' The fixed term keeps the WHERE clause non-empty and excludes num_doc of 0 or
                    ' below. If only Description 'Open' differs, the clause is Description =
                    ' 'Open' and num_doc > 0; with nothing set it is num_doc > 0, matching every
                    ' positive row.
                    sqlWhere.Append("num_doc > 0")

                    Dim strSQL As String

                    strSQL = String.Format("select * from {0} where {1} order by {2};", tableName, sqlWhere.ToString(), "Description")

                    Dim dt As DataTable = SQL.SQLDisconectedSchema.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)

                    ' No rows means Lista remains Nothing, not an empty list.
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        Dim lstEntities As New List(Of CLS_StatusInfo)
                        For Each row As DataRow In dt.Rows
                            'Cargar los objetos con los datos obtenidos en la consulta
                            lstEntities.Add(GetEntityObject(row))
                        Next

                        Lista = lstEntities
                    End If
                End If
            Else
                Throw New Exception("No recibí una referencia del objeto Status")
            End If

        Catch ex As Exception
            Dim fullErrMsg As String = String.Format("CLS_StatusDAL.FindBy: {0}", ex.Message)
            Console.WriteLine(fullErrMsg)
            Throw New Exception(fullErrMsg)
        End Try

        Return Lista
    End Function

    ''' <summary>
    ''' Retrieve a simple HelpTable of a book, containg the id an a concatenation of Code & Name in a Status field.
    ''' </summary>
    Public Shared Function GetSimpleHelpTable() As DataTable

        Try
            Dim tableName As String = Functions.GetHeaderTableName(BookName)

            If Not String.IsNullOrEmpty(tableName) Then
                Dim sbSQL As New StringBuilder

                ' The second column is Code, ' - ' and Name concatenated and aliased Status; Code
                ' 'A' with Name 'Active' yields 'A - Active'.
                sbSQL.Append(String.Format("select {0}, {1} + ' - ' + {2} as Status ", "num_doc", "Code", "Name"))
                sbSQL.Append(String.Format("from {0} ", tableName))
                ' Same positive num_doc filter as FindBy; rows are sorted by Description, which is
                ' not selected.
                sbSQL.Append(String.Format("where num_doc > 0 order by {0}", "Description"))

                Return SQL.SQLDisconectedSchema.ExecuteDatatable(sbSQL.ToString(), CONFIG.SystemConnectionString)
            Else
                ' Thrown inside the Try, so the catch below adds the method prefix to it.
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
            End If

        Catch ex As Exception
            Dim fullErrMsg As String = String.Format("CLS_StatusDAL.GetSimpleHelpTable: {0}", ex.Message)
            Console.WriteLine(fullErrMsg)
            Throw New Exception(fullErrMsg)
        End Try


    End Function

#End Region
End Class

End Namespace
