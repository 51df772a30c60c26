Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL

Namespace CRM.DataLayer
''' <summary>
''' Clase donde se encuentran las funciones generales que se tienen
''' en cada método de DAL
''' </summary>
Public Class CLS_CampainDAL
    ''' <summary>
    ''' Public constant, so its value is compiled into any assembly that uses it. Changing it means
    ''' rebuilding those callers.
    ''' </summary>
    Public Const BookName As String = "iCRM_Campain"

    ''' <summary>
    ''' Obtiene un objeto de tipo CLS_CampainInfo
    ''' </summary>
    ''' <param name="Id">El identificador único de la campaña que se desea obtener</param>
    ''' <returns>Información de la campaña</returns>
    Public Shared Function GetEntityObject(Id As Integer) As CLS_CampainInfo
        Dim Campain As CLS_CampainInfo = Nothing

        Try
            ' The book's physical table is resolved at run time. An empty result means the book is
            ' not registered, and that throws below.
            Dim BookTableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)

            ' Validate if we found the table
            If Not String.IsNullOrEmpty(BookTableName) Then

                ' Build script
                Dim Query As String = String.Format("select * from {0} where num_doc = {1}", _
                              BookTableName, _
                              Id)

                ' Execute script
                Dim Table As DataTable = SQLDisconectedSchema.ExecuteDatatable(Query, CONFIG.SystemConnectionString)

                ' Validate returned values
                If Table IsNot Nothing AndAlso Table.Rows.Count > 0 Then
                    ' Returns Nothing when no row has this num_doc; only a missing table throws.
                    Campain = GetEntityObject(Table.Rows(0))
                End If
            Else
                ' Thrown inside the Try, so callers get it wrapped with the method prefix.
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
            End If
        Catch ex As Exception
            Dim Message As String = String.Format("CampainDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try

        Return Campain
    End Function

    ''' <summary>
    ''' Crea un objeto de tipo CLS_CampainInfo
    ''' a partir un registro de ebook
    ''' </summary>
    ''' <param name="Row">Un objeto DataRow conteniendo una campaña</param>
    ''' <returns>Información de la campaña</returns>
    Public Shared Function GetEntityObject(Row As DataRow) As CLS_CampainInfo
        Try
            ' Validate parameters
            If Row IsNot Nothing Then

                ' Create campain object
                Dim Campain As New CLS_CampainInfo

                ' Fill data with row values
                With Campain
                    ' DBNull.ToString() is an empty string, so a null Description or Name becomes
                    ' "" rather than Nothing.
                    .Description = Row("Description").ToString().Trim()
                    ' A null num_doc leaves Id at whatever the new CLS_CampainInfo holds by
                    ' default.
                    If Not IsDBNull(Row("num_doc")) Then
                        .Id = CLng(Row("num_doc"))
                    End If
                    .Name = Row("Name").ToString().Trim()
                End With
                Return Campain
            Else
                Throw New Exception("No recibí el parámetro correctamente.")
            End If
        Catch ex As Exception
            Dim Message As String = String.Format("CampainDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' Inserta los datos de un CLS_CampainInfo
    ''' </summary>
    ''' <param name="nCampain">Objeto de tipo CLS_CampainInfo</param>
    ''' <returns>Un entero con el ID del objeto</returns>
    Public Shared Function Insert(ByVal nCampain As CLS_CampainInfo) As Integer
        Try
            ' Validar los parámetros requeridos para esta función
            If nCampain IsNot Nothing Then

                With nCampain
                    ' num_doc is not sent. The book layer assigns it, and InsertinBook's result is
                    ' returned as the new id.
                    Dim RList As New List(Of CLS_FieldValues)
                    RList.Add(New CLS_FieldValues("Description", .Description, FieldType.Texto))
                    RList.Add(New CLS_FieldValues("Name", .Name, FieldType.Texto))

                    ' Make insert
                    Return eBOOK.DataLayer.Functions.InsertinBook(BookName, RList, Nothing)
                End With
            Else
                Throw New Exception("No recibí los parámetros para realizar esta operación.")
            End If
        Catch ex As Exception
            Dim Message As String = String.Format("CampainDAL.Insert: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' Actualiza una campaña
    ''' </summary>
    ''' <param name="nCampain">Información de la campaña</param>
    ''' <returns>Número de registros afectados</returns>
    Public Shared Function Update(ByVal nCampain As CLS_CampainInfo) As Integer
        Try
            ' Validate parameters
            If nCampain IsNot Nothing Then
                With nCampain
                    Dim RList As New List(Of CLS_FieldValues)
                    RList.Add(New CLS_FieldValues("Description", .Description, FieldType.Texto))
                    ' The id goes both into the field list and as the key argument to
                    ' UpdateinBook.
                    RList.Add(New CLS_FieldValues("num_doc", CStr(.Id), FieldType.Numero))
                    RList.Add(New CLS_FieldValues("Name", .Name, FieldType.Texto))

                    ' Update object
                    Return eBOOK.DataLayer.Functions.UpdateinBook(BookName, RList, Nothing, nCampain.Id)
                End With
            Else
                Throw New Exception("No recibí los parámetros para realizar esta operación.")
            End If
        Catch ex As Exception
            Dim Message As String = String.Format("CampainDAL.Update: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' Busca campañas
    ''' </summary>
    ''' <param name="Campain">Objeto de bùsqueda</param>
    ''' <returns>Lista de campañas que cumplan con el criterio de búsqueda indicado</returns>
    Public Shared Function FindBy(Campain As CLS_CampainInfo) As List(Of CLS_CampainInfo)
        Dim Result As List(Of CLS_CampainInfo) = Nothing

        Try
            ' Validate parameters
            If Campain IsNot Nothing Then
                Dim Table As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)

                ' Validate if we found the table
                If Not String.IsNullOrEmpty(Table) Then
                    ' A fresh instance whose defaults mark a field as not set. Only fields that
                    ' differ from it become filters, so a search for a value equal to a default is
                    ' impossible.
                    Dim TempSales As New CLS_CampainInfo

                    ' Start building script
                    Dim sql As New System.Text.StringBuilder

                    With Campain
                        ' The unset test trims and ignores case, but the filter itself matches the
                        ' untrimmed value exactly. A value that differs from the default only in
                        ' case or spaces is treated as unset.
                        If .Description.Trim.ToUpper <> TempSales.Description.Trim.ToUpper Then
                            ' " and " goes before every filter except the first. With only Name
                            ' set the query is: select * from T where Name = 'x' and num_doc > 0
                            ' order by Description;
                            If Not String.IsNullOrEmpty(sql.ToString.Trim) Then
                                sql.Append(" and ")
                            End If

                            sql.Append(String.Format("{0} = '{1}'", "Description", Funciones.sqlEscape(.Description)))
                        End If

                        If .Id <> TempSales.Id Then
                            If Not String.IsNullOrEmpty(sql.ToString.Trim) Then
                                sql.Append(" and ")
                            End If

                            sql.Append(String.Format("{0} = {1}", "num_doc", .Id))
                        End If

                        If .Name.Trim.ToUpper <> TempSales.Name.Trim.ToUpper Then
                            If Not String.IsNullOrEmpty(sql.ToString.Trim) Then
                                sql.Append(" and ")
                            End If

                            sql.Append(String.Format("{0} = '{1}'", "Name", Funciones.sqlEscape(.Name)))
                        End If
                    End With

                    ' Validate previous results
                    If Not String.IsNullOrEmpty(sql.ToString()) Then
                        sql.Append(" and ")
                    End If

                    ' Join valid registers
                    sql.Append("num_doc > 0")

                    ' Build final script
                    Dim Query As String = String.Format("select * from {0} where {1} order by {2};", _
                                  Table, _
                                  sql.ToString(), _
                                  "Description")

                    ' Execute script
                    Dim QResult As DataTable = SQLDisconectedSchema.ExecuteDatatable(Query, CONFIG.SystemConnectionString)

                    ' Validate returned values
                    If QResult IsNot Nothing AndAlso QResult.Rows.Count > 0 Then
                        ' Result stays Nothing, not an empty list, when no rows match or the
                        ' header table is not found.
                        Dim TempList As New List(Of CLS_CampainInfo)

                        For Each Row As DataRow In QResult.Rows
                            TempList.Add(GetEntityObject(Row))
                        Next Row

                        ' Set returning list
                        Result = TempList
                    End If
                End If
            Else
                ' A missing table returns Nothing silently; only a null search object throws.
                Throw New Exception("No recibí una referencia del objeto Sales Office")
            End If
        Catch ex As Exception
            Dim Message As String = String.Format("CampainDAL.FindBy: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Obtiene la tabla para ayudas simples
    ''' </summary>
    ''' <returns>Tabla de campañas en formato de ayuda simple</returns>
    Public Shared Function GetSimpleHelpTable() As DataTable
        Try
            Dim BookTableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(BookTableName) Then

                Dim Query As New System.Text.StringBuilder

                ' Columns and order are fixed for the simple help lookup: num_doc, Name,
                ' Description, sorted by Description.
                Query.Append(String.Format("select {0}, {1}, {2} ", _
                                           "num_doc", _
                                           "Name", _
                                           "Description"))
                Query.Append(String.Format("from {0} ", _
                                           BookTableName))
                Query.Append(String.Format("where num_doc > 0 order by {0}", _
                                           "Description"))

                Return SQLDisconectedSchema.ExecuteDatatable(Query.ToString(), CONFIG.SystemConnectionString)
            Else
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
            End If
        Catch ex As Exception
            Dim Message As String = String.Format("CampainDAL.GetSimpleHelpTable: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

End Class
End Namespace
